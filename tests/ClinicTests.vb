Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraVerticalGrid

''' <summary>The clinic module: Patients, Issue Token, Patient History, Doctor Home Page, Hospital Info, Designations.</summary>
Public Class ClinicTests
    ''' <summary>
    ''' Hints holds every toast window already recorded, so each one is noted only once, and Shown
    ''' keeps their texts in the order they were first seen. Both are Shared, so they outlive a
    ''' single test; the constructor empties them.
    ''' </summary>
    Private Shared ReadOnly Hints As New HashSet(Of Form), Shown As New List(Of String)

    ''' <summary>
    ''' xUnit builds a new instance of the class for each fact, so clearing here makes Toasts()
    ''' report only what the current test showed.
    ''' </summary>
    Public Sub New()
        Hints.Clear()
        Shown.Clear()
    End Sub

#Region "Jobs"
    ''' <summary>
    ''' Adds two patients through the entity editor, then deletes the first one. The database check
    ''' afterwards shows that Delete hides the row from the grid but keeps it in Patients with
    ''' IsActive False.
    ''' </summary>
    <Fact>
    Public Sub PatientsAreAddedSavedAndDeactivated()
        Using db As New TestDb
            ' All form work happens inside Ui.Run; the database is checked only after it returns,
            ' against the same TestDb.
            Ui.Run(Sub()
                       Using New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem4.PerformClick()
                           Dim f = Child(Of JellyEntityFormSimple)(main)
                           AddPatient(f, "Ali Raza", 42)
                           ' Contains rather than Equal, because later saves add more toasts to
                           ' the same list.
                           Assert.Contains("Record Saved Successfully.", Toasts())
                           AddPatient(f, "Sana Tariq", 29)
                           ' Row 0 is Ali Raza, the first patient saved, so he is the one Delete
                           ' acts on.
                           f.GridViewMain.FocusedRowHandle = 0
                           Press(f, "Delete")
                           Assert.Equal(1, f.GridViewMain.RowCount)
                           Assert.Equal("Sana Tariq", f.GridViewMain.GetRowCellValue(0, "Name"))
                           CloseForms()
                       End Using
                   End Sub)
            ' MRNs follow the order of saving (Ali 1, Sana 2), and the deleted patient is still in
            ' the table, only flagged inactive.
            Assert.Equal({"1|Ali Raza|42|False", "2|Sana Tariq|29|True"}, Lines(db, "Select MRN, Name, Age, IsActive From Patients Order By MRN"))
        End Using
    End Sub

    ''' <summary>
    ''' Issues a token for the second patient and prints it. The report's DataSet must carry the
    ''' hospital header and the token joined with patient and doctor names.
    ''' </summary>
    <Fact>
    Public Sub IssueTokenCopiesTheMrnFillsNumberAndFeeAndPrintsTheToken()
        Using db As New TestDb
            ' Without seeded tokens, the first token issued gets VisitID 1 and token number 1.
            Seed(db, withTokens:=False)
            ' Sets the single HospitalInfo row so the printed header has known values to compare.
            db.Exec("Update HospitalInfo Set Name='Shifa Clinic', Address='12 Mall Road', Phone='042-1234567'")
            Ui.Run(Sub()
                       Using New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem4.PerformClick()
                           Dim patients = Child(Of JellyEntityFormSimple)(main)
                           ' Row 1 is Sana Tariq, MRN 2, so the token form opened by Issue Token
                           ' should arrive with MRN 2 already filled in.
                           patients.GridViewMain.FocusedRowHandle = 1
                           Press(patients, "Issue Token")
                           Dim tokens = Child(Of JellyEntityFormSimple)(main)
                           Assert.Equal("Issue Token", tokens.Text)
                           Assert.Equal("2", CStr(tokens.VGridControlDetails.Rows("MRN").Properties.Value))
                           ' Choosing the doctor fills the number and the fee. Dr. Hina Khan has
                           ' no tokens today, so the number is 1, and the fee 500 comes from her
                           ' ConsultantFee in Staff.
                           Choose(tokens.VGridControlDetails, "Dr. Hina Khan")
                           Assert.Equal(1, tokens.VGridControlDetails.Rows("TokenNumber").Properties.Value)
                           Assert.Equal(500, tokens.VGridControlDetails.Rows("DoctorFee").Properties.Value)
                           Press(tokens, "Save")
                           Press(tokens, "Print Token")
                           ' The previewed report's DataSource is expected to be a DataSet with
                           ' HospitalInfo and Tokens tables.
                           Dim ds = CType(PreviewReport().DataSource, DataSet)
                           Assert.Equal("Shifa Clinic|12 Mall Road|042-1234567", String.Join("|", ds.Tables("HospitalInfo").Rows(0).ItemArray))
                           Dim t = ds.Tables("Tokens").Rows(0)
                           ' Token 1 for MRN 2 with Sana's age and sex from Patients, the 500 fee,
                           ' and the doctor's name, all in one row.
                           Assert.Equal("1|2|Sana Tariq|29|Female|500|Dr. Hina Khan", String.Join("|", t("TokenNumber"), t("MRN"), t("Patient"), t("Age"), t("Sex"), t("DoctorFee"), t("Doctor")))
                           CloseForms()
                       End Using
                   End Sub)
            ' VisitType OPD, Status Arrived and UpdatedBy 1 are never typed by the test, so the
            ' token form supplies them on save.
            Assert.Equal({"1|2|2|1|500|OPD|Arrived|1"}, Lines(db, "Select VisitID, MRN, DoctorID, TokenNumber, DoctorFee, VisitType, Status, UpdatedBy From Tokens"))
        End Using
    End Sub

    ''' <summary>
    ''' Walks a whole visit in Patient History: medical history, vitals, a medicine and a
    ''' provisional diagnosis for Ali's visit, then prints the OPD form and checks what reached the
    ''' report and the tables.
    ''' </summary>
    <Fact>
    Public Sub PatientHistoryIsSavedForThePatientAndItsVisitAndPrintedAsOpdForm()
        Using db As New TestDb
            Seed(db)
            Ui.Run(Sub()
                       Using New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem1.PerformClick()
                           Dim ph = Child(Of PatientHistory)(main)
                           Assert.Equal("Patient History", ph.Text)
                           ' Both seeded patients are listed.
                           Assert.Equal(2, ph.GridViewPatients.RowCount)
                           Click(ph, ph.GridViewPatients, 0)
                           Assert.Equal("Ali Raza", ph.VGridPatientDetails.Rows("rowName").Properties.Value)
                           ph.txtMedicalHistory.Text = "Hypertension"
                           ' Passing the History page brings that tab to the front before the
                           ' shared save button is clicked, because the button saves the history
                           ' type of the selected tab.
                           Push(ph.btnSavePatientHistory, ph.XtraTabPageHistory)
                           ' Ali's only visit in the seed is visit 2, the Indoor - Surgery token,
                           ' which is where the vitals below land.
                           Click(ph, ph.GridViewVisitHistory, 0)
                           ph.txtBloodPressure.Text = "120/80"
                           Push(ph.btnSaveVitals)
                           ph.cmbMedicine.Text = "Paracetamol 500mg"
                           ph.cmbUrduFrequency.Text = "Twice daily"
                           Push(ph.btnAddMedicines)
                           ph.txtProvincialDiagnosis.Text = "Gastritis"
                           Push(ph.btnAddDiagnosis)
                           ' SimpleButton1 prints the OPD form, whose DataSet should hold the
                           ' patient, the treatment and the diagnosis just added.
                           Push(ph.SimpleButton1)
                           Dim ds = CType(PreviewReport().DataSource, DataSet)
                           Assert.Equal("Ali Raza", ds.Tables("Tokens").Rows(0)("Patient"))
                           Assert.Equal("Paracetamol 500mg", ds.Tables("Treatment").Rows(0)("Medicine"))
                           Assert.Equal("Gastritis", ds.Tables("Diagnosis").Rows(0)("ProvincialDiagnosis"))
                           CloseForms()
                       End Using
                   End Sub)
            ' The filter on non-empty detail is needed because a history save writes one row per
            ' history type, empty ones included (see the tabs test).
            Assert.Equal({"1|Medical|Hypertension"}, Lines(db, "Select MRN, HistoryType, HistoryDetail From PatientHistory Where HistoryDetail <> ''"))
            Assert.Equal({"2|1|120/80"}, Lines(db, "Select VisitID, MRN, BloodPressure From PatientVitals"))
        End Using
    End Sub

    ''' <summary>
    ''' The doctor home page should list only today's active tokens of doctor 1 and colour each row
    ''' by its visit type.
    ''' </summary>
    <Fact>
    Public Sub DoctorHomePageListsTodaysActiveTokensOfTheSignedInDoctorInVisitColours()
        Using db As New TestDb
            Seed(db)
            ' Three extra tokens that must all stay hidden. Visit 3 is doctor 1's token from
            ' yesterday, visit 4 is today's token of doctor 2, and visit 5 is doctor 1's token
            ' today but inactive. Only seeded visits 1 and 2 remain.
            db.Exec("Insert Into Tokens (VisitID, MRN, DoctorID, TokenNumber, DoctorFee, TokenTimeStamp, VisitType, Status, UpdatedBy, IsActive) Values " &
                    "(3, 2, 1, 1, 300, @p0, 'OPD', 'Checked', 1, 1), (4, 1, 2, 1, 500, @p1, 'OPD', 'Arrived', 1, 1), (5, 1, 1, 3, 300, @p1, 'OPD', 'Arrived', 1, 0)",
                    TestDb.Stamp(Date.Today.AddDays(-1).AddHours(10)), TestDb.Stamp(Date.Now))
            Ui.Run(Sub()
                       Using New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem2.PerformClick()
                           Dim ph = Child(Of PatientHistory)(main)
                           Assert.Equal("Doctor Home Page", ph.Text)
                           Dim colours As New Dictionary(Of Integer, Color)
                           ' Records each row's back colour as the grid raises RowStyle while
                           ' painting; the refresh and the pump that follow make it paint.
                           AddHandler ph.GridViewPatients.RowStyle, Sub(s, e) colours(e.RowHandle) = e.Appearance.BackColor
                           ph.GridControlPatients.Refresh()
                           Pump(100)
                           Assert.Equal({"1|Sana Tariq|OPD", "2|Ali Raza|Indoor - Surgery"}, Enumerable.Range(0, ph.GridViewPatients.RowCount).Select(Function(i) String.Join("|", ph.GridViewPatients.GetRowCellValue(i, "VisitID"), ph.GridViewPatients.GetRowCellValue(i, "Patient"), ph.GridViewPatients.GetRowCellValue(i, "VisitType"))))
                           ' OPD rows are expected in DodgerBlue and Indoor - Surgery rows in
                           ' DeepPink.
                           Assert.Equal(Color.DodgerBlue, colours(0))
                           Assert.Equal(Color.DeepPink, colours(1))
                           Click(ph, ph.GridViewPatients, 0)
                           Assert.Equal("1", CStr(ph.VGridVisitDetails.Rows("VisitID").Properties.Value))
                           ' Sana has visits 1 and 3. With visit 1 open, the history lists only
                           ' visit 3, so the current visit is left out of its own history.
                           Assert.Equal({3}, Enumerable.Range(0, ph.GridViewVisitHistory.RowCount).Select(Function(i) CInt(ph.GridViewVisitHistory.GetRowCellValue(i, "VisitID"))))
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' The hospital info form offers no New or Delete, and saving edits the one existing row.
    ''' </summary>
    <Fact>
    Public Sub HospitalInfoRowIsEditedInPlace()
        Using db As New TestDb
            Ui.Run(Sub()
                       Using New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem5.PerformClick()
                           Dim f = Child(Of JellyEntityFormSimple)(main)
                           Assert.False(ButtonOf(f, "New").Enabled)
                           Assert.False(ButtonOf(f, "Delete").Enabled)
                           f.GridViewMain.FocusedRowHandle = 0
                           ' Loads the focused row into the details pane before its values are
                           ' overwritten.
                           RunHandler(f, "GridViewMain_RowClick")
                           f.VGridControlDetails.Rows("Name").Properties.Value = "Shifa Clinic"
                           f.VGridControlDetails.Rows("Address").Properties.Value = "12 Mall Road"
                           f.VGridControlDetails.Rows("Phone").Properties.Value = "042-1234567"
                           Press(f, "Save")
                           CloseForms()
                       End Using
                   End Sub)
            ' A single row with ID 1 proves the save updated the row that a fresh TestDb already
            ' holds, rather than inserting a second one.
            Assert.Equal({"1|Shifa Clinic|12 Mall Road|042-1234567"}, Lines(db, "Select ID, Name, Address, Phone From HospitalInfo"))
        End Using
    End Sub

    ''' <summary>
    ''' The Designations window is answered inside the Dialogs callback. listed is declared outside
    ''' it so the list the window showed can be checked after Ui.Run returns.
    ''' </summary>
    <Fact>
    Public Sub DesignationsAreAddedAndDeleted()
        Dim listed As String() = Nothing
        Using db As New TestDb
            Ui.Run(Sub()
                       ' The callback returns False for any form that is not a Designations window
                       ' and True once it has worked one.
                       Using New Dialogs(Function(f)
                                             Dim d = TryCast(f, Designations)
                                             If d Is Nothing Then Return False
                                             ' Button2 adds the typed designation. Both names are
                                             ' added, then Nurse is selected and removed with
                                             ' Button3.
                                             For Each name In {"Nurse", "Receptionist"}
                                                 d.txtDesignation.Text = name
                                                 d.Button2.PerformClick()
                                             Next
                                             d.lstDesignations.SelectedItem = "Nurse"
                                             d.Button3.PerformClick()
                                             ' The list is read before Button1 is clicked.
                                             listed = d.lstDesignations.Items.Cast(Of String)().ToArray()
                                             d.Button1.PerformClick()
                                             Return True
                                         End Function)
                           Dim main = OpenMain()
                           main.BarButtonItem6.PerformClick()
                           CloseForms()
                       End Using
                   End Sub)
            ' Doctor is already present in a fresh database. Nurse was removed, so both the window
            ' and the table end with Doctor and Receptionist.
            Assert.Equal({"Doctor", "Receptionist"}, listed)
            Assert.Equal({"Doctor", "Receptionist"}, Lines(db, "Select Designation From Designations Order By Designation"))
        End Using
    End Sub
#End Region

#Region "Rules, branches and error paths"
    ''' <summary>
    ''' Each step below triggers one refusal, in this order. Delete and Issue Token fire with no
    ''' row, Save fires on a blank patient and then on one with only a name, Print Token fires with
    ''' no token, and Save fires on a blank token and then on one with only an MRN.
    ''' </summary>
    <Fact>
    Public Sub PatientAndTokenEditorsRefuseMissingOrBadValuesWithToasts()
        Using db As New TestDb
            Ui.Run(Sub()
                       Using New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem4.PerformClick()
                           Dim patients = Child(Of JellyEntityFormSimple)(main)
                           Press(patients, "Delete")
                           Press(patients, "Issue Token")
                           Press(patients, "New")
                           Press(patients, "Save")
                           patients.VGridControlDetails.Rows("Name").Properties.Value = "Ali Raza"
                           Press(patients, "Save")
                           main.BarButtonItem3.PerformClick()
                           Dim tokens = Child(Of JellyEntityFormSimple)(main)
                           Press(tokens, "Print Token")
                           Press(tokens, "New")
                           Press(tokens, "Save")
                           tokens.VGridControlDetails.Rows("MRN").Properties.Value = "1"
                           Press(tokens, "Save")
                           ' The texts must match the program's messages exactly, spelling
                           ' included, and in the order the steps above raised them.
                           Assert.Equal({"Please select some record to be deleted.", "Please select some Patinet record.", "The [Name] can't be empty.",
                                         "The [Age] should be a numeric value greather than Zero.", "Please select some Token record.", "The [MRN] can't be empty.",
                                         "The [Doctor] can't be empty."}, Toasts())
                           CloseForms()
                       End Using
                   End Sub)
            ' None of the refused saves may have written a patient or a token.
            Assert.Equal(0, CInt(db.Scalar("Select Count(*) From Patients")) + CInt(db.Scalar("Select Count(*) From Tokens")))
        End Using
    End Sub

    ''' <summary>
    ''' Token numbers restart per doctor per day. Yesterday's token 7 of doctor 1 is seeded so that
    ''' it can be shown to be ignored.
    ''' </summary>
    <Fact>
    Public Sub NewTokenNumbersCountTodaysTokensOfTheChosenDoctorOnly()
        Using db As New TestDb
            Seed(db)
            ' Visit 3 is dated yesterday, so it counts toward the next VisitID but not toward
            ' today's numbering.
            db.Exec("Insert Into Tokens (VisitID, MRN, DoctorID, TokenNumber, DoctorFee, TokenTimeStamp, VisitType, Status, UpdatedBy, IsActive) Values (3, 1, 1, 7, 300, @p0, 'OPD', 'Checked', 1, 1)",
                    TestDb.Stamp(Date.Today.AddDays(-1).AddHours(10)))
            Ui.Run(Sub()
                       Using New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem3.PerformClick()
                           Dim tokens = Child(Of JellyEntityFormSimple)(main)
                           Press(tokens, "New")
                           Dim details = tokens.VGridControlDetails
                           ' New proposes VisitID 4 (one past the highest, 3), an empty MRN, and 0
                           ' for number and fee until a doctor is chosen.
                           Assert.Equal("4||0|0", String.Join("|", details.Rows("VisitID").Properties.Value, details.Rows("MRN").Properties.Value, details.Rows("TokenNumber").Properties.Value, details.Rows("DoctorFee").Properties.Value))
                           Choose(details, "Administrator")
                           ' Administrator is the doctor of the two seeded tokens today (numbers 1
                           ' and 2), so the next number is 3. The fee is 0.
                           Assert.Equal("3|0", details.Rows("TokenNumber").Properties.Value & "|" & details.Rows("DoctorFee").Properties.Value)
                           Choose(details, "Dr. Hina Khan")
                           ' Dr. Hina Khan has no tokens today, giving number 1 and her 500 fee.
                           Assert.Equal("1|500", details.Rows("TokenNumber").Properties.Value & "|" & details.Rows("DoctorFee").Properties.Value)
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' The grid's filter and find options are driven by check boxes and an options dialog. The
    ''' dialog callback turns Show Find Panel off and confirms it.
    ''' </summary>
    <Fact>
    Public Sub FilterOptionsAndFindPanelOptionsChangeThePatientsGrid()
        Using db As New TestDb
            Seed(db)
            Ui.Run(Sub()
                       Using New Dialogs(Function(f)
                                             Dim d = TryCast(f, FindPanelOptions)
                                             If d Is Nothing Then Return False
                                             d.chkShowFindPanel.Checked = False
                                             d.btnOK.PerformClick()
                                             Return True
                                         End Function)
                           Dim main = OpenMain()
                           main.BarButtonItem4.PerformClick()
                           Dim f = Child(Of JellyEntityFormSimple)(main)
                           Dim findButton = ButtonOf(f, "Find")
                           Assert.True(findButton.Visible)
                           CheckOf(f, "Show Auto Filter Row").Checked = True
                           ' The check box writes straight through to the grid view's auto filter
                           ' row option.
                           Assert.True(f.GridViewMain.OptionsView.ShowAutoFilterRow)
                           Press(f, "Find Panel Options...")
                           ' The options dialog hides the Find button while AllowFindPanel stays
                           ' on.
                           Assert.False(findButton.Visible)
                           Assert.True(f.GridViewMain.OptionsFind.AllowFindPanel)
                           CheckOf(f, "Allow Find Panel").Checked = False
                           ' Turning Allow Find Panel off and back on shows the Find button again.
                           CheckOf(f, "Allow Find Panel").Checked = True
                           Assert.True(findButton.Visible)
                           CheckOf(f, "Allow Filter").Checked = False
                           ' With Allow Filter off, the Find button hides, the grid's filter
                           ' option is turned off, and every dependent option below becomes
                           ' disabled.
                           Assert.False(findButton.Visible)
                           Assert.False(f.GridViewMain.OptionsCustomization.AllowFilter)
                           Assert.All({"Show Auto Filter Row", "Allow Find Panel", "Allow Filter Editor"}, Sub(c) Assert.False(CheckOf(f, c).Enabled))
                           Assert.False(ButtonOf(f, "Find Panel Options...").Enabled)
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' Each history tab saves under its own HistoryType. A second save for the same patient
    ''' replaces the text rather than adding a row.
    ''' </summary>
    <Fact>
    Public Sub HistoryTabsSaveTheirOwnTypesAndUpdateThemInPlace()
        Using db As New TestDb
            Seed(db)
            Ui.Run(Sub()
                       Using New Dialogs
                           Dim ph = OpenHistory()
                           Click(ph, ph.GridViewPatients, 0)
                           ph.txtMedicalHistory.Text = "Hypertension"
                           Push(ph.btnSavePatientHistory, ph.XtraTabPageHistory)
                           ' The Medical text is changed and Surgical is filled before saving the
                           ' History tab again.
                           ph.txtMedicalHistory.Text = "Hypertension since 2019"
                           ph.txtSurgicalHistory.Text = "Appendectomy"
                           Push(ph.btnSavePatientHistory, ph.XtraTabPageHistory)
                           ph.txtDustAllergy.Text = "Pollen"
                           Push(ph.btnSavePatientHistory, ph.XtraTabPageAllergies)
                           ' The shared save button's caption follows the selected tab.
                           Assert.Equal("Save Patient Allergies", ph.btnSavePatientHistory.Text)
                           ph.txtPrevMedicineHistory.Text = "Amlodipine"
                           Push(ph.btnSavePatientHistory, ph.XtraTabPagePrevMedicine)
                           ' On XtraTabPage8 the history save button is hidden.
                           ph.XtraTabControlPatientHistory.SelectedTabPage = ph.XtraTabPage8
                           Assert.False(ph.btnSavePatientHistory.Visible)
                           Click(ph, ph.GridViewPatients, 1)
                           ' Choosing the other patient clears the fields, and choosing Ali again
                           ' reloads his saved texts.
                           Assert.Equal("", ph.txtMedicalHistory.Text)
                           Click(ph, ph.GridViewPatients, 0)
                           Assert.Equal("Hypertension since 2019|Pollen|Amlodipine", String.Join("|", ph.txtMedicalHistory.Text, ph.txtDustAllergy.Text, ph.txtPrevMedicineHistory.Text))
                           CloseForms()
                       End Using
                   End Sub)
            ' Eight rows for MRN 1, one per type, empty types included. Medical holds only the
            ' latest text, which shows the second save updated it in place.
            Assert.Equal({"Dust_Allergy|Pollen", "Food_Allergy|", "General_Allergy|", "Medical|Hypertension since 2019", "O_G|", "Other|", "Previous_Medicine|Amlodipine", "Surgical|Appendectomy"},
                         Lines(db, "Select HistoryType, HistoryDetail From PatientHistory Where MRN=1 Order By HistoryType"))
        End Using
    End Sub

    ''' <summary>
    ''' Saves each visit section for Ali's visit 2, then checks which rows reached each table and
    ''' that repeated saves keep one row.
    ''' </summary>
    <Fact>
    Public Sub VisitSectionsAreSavedForTheCheckedVisit()
        Using db As New TestDb
            Seed(db)
            Ui.Run(Sub()
                       Using New Dialogs
                           Dim ph = OpenHistory()
                           Click(ph, ph.GridViewPatients, 0)
                           Click(ph, ph.GridViewVisitHistory, 0)
                           ' Two investigations are saved, and each becomes its own row.
                           For Each test In {"LFT", "Blood Group"}
                               ph.cmbTestInv.Text = test
                               Push(ph.btnSaveInv)
                           Next
                           Assert.Equal(2, ph.GridViewInv.RowCount)
                           ' A frequency with no medicine is accepted; the refusal in the next
                           ' region needs both to be empty.
                           ph.cmbUrduFrequency.Text = "Twice daily"
                           Push(ph.btnAddMedicines)
                           ' The diagnosis and the notes are saved twice each, and only the second
                           ' text remains, so both update the visit's row in place.
                           For Each final In {"Cholelithiasis", "Cholelithiasis (USG)"}
                               ph.txtFinalDiagnosis.Text = final
                               Push(ph.btnAddDiagnosis)
                               ph.txtVisitNotes.Text = "NPO; " & final
                               Push(ph.btnAddNotes)
                           Next
                           ph.VGridSurgery.Rows("ProcedurePerformed").Properties.Value = "Cholecystectomy"
                           ' Choose takes the first list offering the name. DoctorID becomes 2
                           ' while SurgeonID stays 1 in the table check below.
                           Choose(ph.VGridSurgery, "Dr. Hina Khan")
                           Push(ph.btnSaveSurgery)
                           ph.VGridGeneralUSG.Rows("Liver").Properties.Value = "Gallstones"
                           ph.VGridObsUSG.Rows("BPD").Properties.Value = "45mm"
                           ' One press stores both the general and the obstetric ultrasound, each
                           ' with doctor ID 1.
                           Push(ph.btnSaveRadiology)
                           Choose(ph.VGridVisitDetails, "Admitted")
                           Push(ph.btnSaveStatus)
                           CloseForms()
                       End Using
                   End Sub)
            ' Both rows may share a DateModified, so TestName Desc breaks the tie and puts LFT
            ' first.
            Assert.Equal({"2|1|LFT", "2|1|Blood Group"}, Lines(db, "Select VisitID, MRN, TestName From Investigation Order By DateModified, TestName Desc"))
            Assert.Equal({"2|1||Twice daily"}, Lines(db, "Select VisitID, MRN, Medicine, UrduText From Treatment"))
            Assert.Equal({"2|1||Cholelithiasis (USG)"}, Lines(db, "Select VisitID, MRN, ProvincialDiagnosis, FinalDiagnosis From Diagnosis"))
            Assert.Equal({"2|1|NPO; Cholelithiasis (USG)"}, Lines(db, "Select VisitID, MRN, Notes From PatientNotes"))
            Assert.Equal({"2|1|Cholecystectomy|2|1"}, Lines(db, "Select VisitID, MRN, ProcedurePerformed, DoctorID, SurgeonID From SurgicalVisits"))
            Assert.Equal({"2|Gallstones|1", "2|45mm|1"}, Lines(db, "Select VisitID, Liver, [Examining Doctor ID] From GeneralUSG Union All Select VisitID, BPD, [Gynecologist ID] From ObstetricUSG"))
            ' Only visit 2 changes. It becomes Admitted, and the date part of its checkup time
            ' (first ten characters) is today; visit 1 keeps Arrived and no checkup time.
            Assert.Equal({"1|Arrived|", "2|Admitted|" & TestDb.Day(Date.Now)}, Lines(db, "Select VisitID, Status, substr(CheckupTimeStamp, 1, 10) From Tokens Order By VisitID"))
        End Using
    End Sub

    ''' <summary>
    ''' A lab report and a consent form are attached from files, stored in the database, and written
    ''' to a Temp folder under the application path when opened.
    ''' </summary>
    <Fact>
    Public Sub LabReportsAndConsentFormsKeepTheirDocumentAndOpenItFromTemp()
        Dim report = Path.Combine(Path.GetTempPath(), "cbc-report.txt")
        Dim consent = Path.Combine(Path.GetTempPath(), "consent-ali.pdf")
        File.WriteAllText(report, "CBC: Hb 13.5")
        File.WriteAllText(consent, "%PDF consent")
        ' The folder the opened documents are expected in. It is checked after the database is
        ' disposed.
        Dim temp = Path.Combine(Application.StartupPath, "Temp")
        Using db As New TestDb
            Seed(db)
            Ui.Run(Sub()
                       ' pick is captured by the dialog callback, so reassigning it before the
                       ' second browse makes the same callback answer with the consent file.
                       Dim pick = report
                       Using New Dialogs(Function(f) FillFileDialog(f, pick))
                           Dim ph = OpenHistory()
                           Click(ph, ph.GridViewPatients, 0)
                           Push(ph.btnOpen)
                           ph.cmbTestName.Text = "CBC"
                           ' Doctor 2 becomes the lab test's RecommendedBy.
                           ph.LookUpEditDoctor.EditValue = 2
                           Push(ph.btnSaveLabReports)
                           ph.GridViewLabReports.FocusedRowHandle = 0
                           ' Opens the focused lab report by calling the link handler directly.
                           ' This is what puts the report into Temp.
                           ph.repItemLink_OpenLink(ph.GridViewLabReports, Nothing)
                           Click(ph, ph.GridViewVisitHistory, 0)
                           pick = consent
                           Push(ph.btnAttachConsent)
                           ph.txtGuardianName.Text = "Raza Ahmed"
                           ph.cmbRelationship.Text = "Father"
                           ph.chkSigned.Checked = True
                           Push(ph.btnSaveConsentInfo)
                           ' With the path cleared, the second save changes only the relationship
                           ' and keeps the stored file name and document.
                           ph.txtConsentFilePath.Text = ""
                           ph.cmbRelationship.Text = "Brother"
                           Push(ph.btnSaveConsentInfo)
                           ' Opening the consent link writes the consent document into Temp.
                           RunHandler(ph, "LinkLabelConsent_LinkClicked")
                           CloseForms()
                       End Using
                   End Sub)
            Assert.Equal({"1|CBC|2|cbc-report.txt"}, Lines(db, "Select MRN, TestName, RecommendedBy, DocumentName From LabTests"))
            ' The stored bytes are the file's bytes, read back as the text written earlier.
            Assert.Equal("CBC: Hb 13.5", System.Text.Encoding.ASCII.GetString(CType(db.Scalar("Select Document From LabTests"), Byte())))
            Assert.Equal({"2|1|Raza Ahmed|Brother|True|consent-ali.pdf"}, Lines(db, "Select VisitID, MRN, GuardianName, Relationship, Signed, FileName From ConsentForm"))
            Assert.Equal("%PDF consent", System.Text.Encoding.ASCII.GetString(CType(db.Scalar("Select Document From ConsentForm"), Byte())))
        End Using
        Assert.Equal("CBC: Hb 13.5", File.ReadAllText(Path.Combine(temp, "cbc-report.txt")))
        Assert.Equal("%PDF consent", File.ReadAllText(Path.Combine(temp, "consent-ali.pdf")))
        ' Removes the source files and the copies opened into Temp.
        For Each f In {report, consent, Path.Combine(temp, "cbc-report.txt"), Path.Combine(temp, "consent-ali.pdf")}
            File.Delete(f)
        Next
    End Sub

    ''' <summary>
    ''' A 40 by 50 picture is saved for Ali and must come back at that size when he is chosen again,
    ''' while Sana shows none.
    ''' </summary>
    <Fact>
    Public Sub PatientPictureIsSavedAndShownAgainWhenThePatientIsChosen()
        Dim picture = Path.Combine(Path.GetTempPath(), "ali-snap.png")
        ' A plain sky-blue PNG, so the stored bytes can be recognised by their signature.
        Using bmp As New Bitmap(40, 50)
            Graphics.FromImage(bmp).Clear(Color.SkyBlue)
            bmp.Save(picture, Imaging.ImageFormat.Png)
        End Using
        Using db As New TestDb
            Seed(db)
            Ui.Run(Sub()
                       Using New Dialogs(Function(f) FillFileDialog(f, picture))
                           Dim ph = OpenHistory()
                           Click(ph, ph.GridViewPatients, 0)
                           Push(ph.btnBrowsePicture)
                           Push(ph.btnSavePicture)
                           Assert.Contains("Patient Snap Saved.", Toasts())
                           Click(ph, ph.GridViewPatients, 1)
                           ' Sana has no snap, so her picture box is empty.
                           Assert.Null(ph.PictureEditPatient.Image)
                           Click(ph, ph.GridViewPatients, 0)
                           Assert.Equal(New Size(40, 50), ph.PictureEditPatient.Image.Size)
                           CloseForms()
                       End Using
                   End Sub)
            ' A PNG file begins with one byte then the letters PNG, so bytes 1 to 3 of the stored
            ' snap must read PNG.
            Assert.Equal("PNG", System.Text.Encoding.ASCII.GetString(CType(db.Scalar("Select Snap From Patients Where MRN=1"), Byte()), 1, 3))
        End Using
        File.Delete(picture)
    End Sub

    ''' <summary>
    ''' Each press below is refused, and the patient and visit are chosen only partway, so each
    ''' message belongs to the state at that point. Status, history, picture and lab fire with
    ''' nothing chosen. Vitals fires with only a patient, then with a visit but no values.
    ''' Investigation, medicine and consent fire empty.
    ''' </summary>
    <Fact>
    Public Sub SavesWithoutAPatientVisitOrValueAreRefusedWithToasts()
        Using db As New TestDb
            Seed(db)
            Ui.Run(Sub()
                       Using New Dialogs
                           Dim ph = OpenHistory()
                           Push(ph.btnSaveStatus)
                           Push(ph.btnSavePatientHistory, ph.XtraTabPageHistory)
                           Push(ph.btnSavePicture)
                           Push(ph.btnSaveLabReports)
                           ph.cmbTestName.Text = "CBC"
                           Push(ph.btnSaveLabReports)
                           Click(ph, ph.GridViewPatients, 0)
                           Push(ph.btnSaveVitals)
                           Click(ph, ph.GridViewVisitHistory, 0)
                           Push(ph.btnSaveVitals)
                           Push(ph.btnSaveInv)
                           Push(ph.btnAddMedicines)
                           Push(ph.btnSaveConsentInfo)
                           ' The order matches the presses above. The lab report is refused first
                           ' for the missing test name and then, with CBC typed, for the missing
                           ' patient.
                           Assert.Equal({"Error in updating status.", "Please Select Patient Record", "Please Load Patient Snap", "Please provide Test Name", "Please Select Patient Record",
                                         "Please Select Patient/Visit Record", "Please provide Vitals.", "Please provide Test Name", "Please Select either Medicine or Frequency.",
                                         "Please provide Guardian Name"}, Toasts())
                           CloseForms()
                       End Using
                   End Sub)
            ' None of the six tables may have received a row.
            Assert.Equal(0, CInt(db.Scalar("Select (Select Count(*) From PatientHistory) + (Select Count(*) From LabTests) + (Select Count(*) From PatientVitals) + (Select Count(*) From Investigation) + (Select Count(*) From Treatment) + (Select Count(*) From ConsentForm)")))
            ' The refused status save left both tokens Arrived.
            Assert.Equal({"Arrived", "Arrived"}, Lines(db, "Select Status From Tokens"))
        End Using
    End Sub

    ''' <summary>
    ''' A tab caption blinks while it has something to flag. Allergies blinks for a recorded
    ''' allergy, and Consent Form blinks for an indoor visit without a signed consent.
    ''' </summary>
    <Fact>
    Public Sub TabsBlinkForRecordedAllergiesAndForIndoorVisitsWithoutSignedConsent()
        Using db As New TestDb
            Seed(db)
            ' Gives Ali a recorded allergy before the form loads.
            db.Exec("Insert Into PatientHistory (MRN, HistoryType, HistoryDetail) Values (1, 'Dust_Allergy', 'Pollen')")
            Ui.Run(Sub()
                       Using New Dialogs
                           Dim ph = OpenHistory()
                           Click(ph, ph.GridViewPatients, 0)
                           Click(ph, ph.GridViewVisitHistory, 0)
                           Dim seen = Captions(ph)
                           ' 9 and 12 are the lengths of Allergies and Consent Form, so a blinking
                           ' caption shows as a run of spaces that long on some tick.
                           Assert.Contains(StrDup(9, " "), seen(0))
                           ' Ali has no previous medicine recorded, so that caption stays steady.
                           Assert.Equal({"Prev. Medicine"}, seen(1))
                           Assert.Contains(StrDup(12, " "), seen(2))
                           ph.chkSigned.Checked = True
                           ' Marking the consent signed stops its blinking.
                           Assert.Equal({"Consent Form"}, Captions(ph)(2))
                           Click(ph, ph.GridViewPatients, 1)
                           Click(ph, ph.GridViewVisitHistory, 0)
                           ' Sana has no allergy recorded, so her Allergies tab stays steady.
                           Assert.Equal({"Allergies"}, Captions(ph)(0))
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub
#End Region

#Region "Helpers"
    ''' <summary>Patients 1 Ali Raza and 2 Sana Tariq, doctor 2 Dr. Hina Khan (fee 500), and today's tokens of doctor 1: visit 1 for Sana (OPD), visit 2 for Ali (Indoor - Surgery).</summary>
    Private Shared Sub Seed(db As TestDb, Optional withTokens As Boolean = True)
        ' Sana's CNIC is empty. Age is stored as text with an AgeUnit beside it.
        db.Exec("Insert Into Patients (MRN, Name, CNIC, Phone, Age, AgeUnit, Sex, IsActive) Values (1, 'Ali Raza', '35202-1234567-1', '0300-1112223', '42', 'Years', 'Male', 1), (2, 'Sana Tariq', '', '0321-5556667', '29', 'Years', 'Female', 1)")
        ' Staff 2 is the doctor the tests pick by name; staff 1 is expected to exist in a fresh
        ' TestDb.
        db.Exec("Insert Into Staff (StaffID, Name, Designation, ConsultantFee, IsActive) Values (2, 'Dr. Hina Khan', 'Doctor', 500, 1)")
        If withTokens Then
            ' Both tokens belong to doctor 1 with numbers 1 and 2, fee 300, and the same timestamp
            ' of now. VisitID 1 is Sana's OPD visit and VisitID 2 is Ali's indoor visit.
            db.Exec("Insert Into Tokens (VisitID, MRN, DoctorID, TokenNumber, DoctorFee, TokenTimeStamp, VisitType, Status, UpdatedBy, IsActive) Values " &
                    "(1, 2, 1, 1, 300, @p0, 'OPD', 'Arrived', 1, 1), (2, 1, 1, 2, 300, @p0, 'Indoor - Surgery', 'Arrived', 1, 1)", TestDb.Stamp(Date.Now))
        End If
    End Sub

    ''' <summary>Picks an entry in the first list of the details pane that offers it (the first doctor list for a name), as the user does.</summary>
    Private Shared Sub Choose(grid As VGridControl, entry As String)
        ' FindStringExact returns -1 when an entry is absent, so only lists holding the entry
        ' qualify. First throws if no list in the pane offers it.
        Dim list = grid.Controls.OfType(Of ComboBox)().First(Function(c) c.FindStringExact(entry) >= 0)
        ' Setting SelectedIndex makes the change the way a user's pick would, so the list's change
        ' handling runs.
        list.SelectedIndex = list.FindStringExact(entry)
        Pump(50)
    End Sub

    ''' <summary>A click on a row of a Patient History grid: the row gets the focus and the form's RowClick handler runs.</summary>
    Private Shared Sub Click(ph As PatientHistory, view As GridView, rowHandle As Integer)
        view.FocusedRowHandle = rowHandle
        ' Any view other than GridViewPatients is treated as the visit history grid.
        RunHandler(ph, If(view Is ph.GridViewPatients, "GridViewPatients_RowClick", "GridViewVisitHistory_RowClick"), view)
    End Sub

    ''' <summary>Runs a form's private grid event handler (the grid stand-in raises it only on a real mouse click).</summary>
    Private Shared Sub RunHandler(f As Form, handler As String, Optional sender As Object = Nothing)
        ' The handler receives the given sender and Nothing as its event arguments, so it must not
        ' read them. A misspelt name makes GetMethod return Nothing and the call fail.
        f.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {sender, Nothing})
        Pump(50)
    End Sub

    ''' <summary>Brings the tab pages holding the button to the front (or the given page), then clicks it.</summary>
    Private Shared Sub Push(button As Button, Optional page As TabPage = Nothing)
        ' With a page given, the walk starts from that page instead of the button.
        Dim c As Control = If(page, button)
        While c IsNot Nothing
            ' Every enclosing TabPage is selected in its parent TabControl, so nested tabs all
            ' come to the front before the click.
            If TypeOf c Is TabPage AndAlso TypeOf c.Parent Is TabControl Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        End While
        button.PerformClick()
        Pump(50)
        ' Toasts are noted right after the click, before they can close.
        NoteToasts()
    End Sub

    ''' <summary>
    ''' BarButtonItem1 opens the Patient History form.
    ''' </summary>
    Private Shared Function OpenHistory() As PatientHistory
        Dim main = OpenMain()
        main.BarButtonItem1.PerformClick()
        Return Child(Of PatientHistory)(main)
    End Function

    ''' <summary>The captions the Allergies, Prev. Medicine and Consent Form tabs show over three blink-timer ticks.</summary>
    Private Shared Function Captions(ph As PatientHistory) As List(Of String)()
        ' One list per tab: Allergies, Prev. Medicine and Consent Form.
        Dim seen = {New List(Of String), New List(Of String), New List(Of String)}
        For i = 1 To 3
            ' Each pass waits 550 before reading, so three passes cover more than one blink cycle.
            Pump(550)
            seen(0).Add(ph.XtraTabPageAllergies.Text)
            seen(1).Add(ph.XtraTabPagePrevMedicine.Text)
            seen(2).Add(ph.XtraTabPageConsentForm.Text)
        Next
        ' Distinct keeps the order of first appearance. A steady caption gives a one-item list,
        ' and a blinking one gives more.
        Return seen.Select(Function(l) l.Distinct().ToList()).ToArray()
    End Function

    Private Shared Function CheckOf(root As Control, caption As String) As CheckBox
        ' First throws when no check box on the form has exactly this caption.
        Return AllControls(root).OfType(Of CheckBox)().First(Function(x) x.Text = caption)
    End Function

    Private Shared Function ButtonOf(root As Control, caption As String) As Button
        ' The button is found by caption, so two buttons with the same text would resolve to
        ' whichever comes first.
        Return AllControls(root).OfType(Of Button)().First(Function(x) x.Text = caption)
    End Function

    ''' <summary>New, Name and Age typed into the details pane, Save.</summary>
    Private Shared Sub AddPatient(f As JellyEntityFormSimple, name As String, age As Integer)
        ' New clears the details pane for a fresh record before the values are set.
        Press(f, "New")
        f.VGridControlDetails.Rows("Name").Properties.Value = name
        f.VGridControlDetails.Rows("Age").Properties.Value = age
        Press(f, "Save")
    End Sub

    ''' <summary>Clicks the button with this caption anywhere on the form (editor-group buttons included).</summary>
    Private Shared Sub Press(root As Control, caption As String)
        ' Press waits 100 after the click, longer than the 50 used by Push, before noting toasts.
        ButtonOf(root, caption).PerformClick()
        Pump(100)
        NoteToasts()
    End Sub

    ''' <summary>Notes the toasts that have appeared (each closes itself after two seconds).</summary>
    Private Shared Sub NoteToasts()
        ' Toasts are found by their window type's name among the open forms. The ToList snapshot
        ' lets forms open or close while the loop runs, and Hints skips windows already recorded.
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name = "HintWindow" AndAlso Not Hints.Contains(x)).ToList()
            Hints.Add(f)
            Shown.Add(f.Text)
        Next
    End Sub

    ''' <summary>The texts of the toasts shown so far in this test, in order.</summary>
    Private Shared Function Toasts() As List(Of String)
        ' Notes any toast not yet seen, then returns a copy, so later toasts never change a list
        ' already asserted.
        NoteToasts()
        Return Shown.ToList()
    End Function
#End Region
End Class
