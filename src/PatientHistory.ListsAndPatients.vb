' Loads pick-lists and patient and visit details from a SQL Server Compact database into the
' PatientHistory form's DevExpress editors, and moves stored documents between byte arrays and
' disk. Each combo-filling method opens a DBConn, clears its combo, reads one query into it, shows
' any error in a message box and closes the connection in Finally. Clicking a patient row toggles
' its check mark and, if a row is left checked, loads the patient's details, picture, lab reports
' and history before filling the visit-history grid; in homepage mode it first refreshes the
' current visit's panels through UpdateVisitDetail. The visit methods read the form-level
' SelectedMRN, SelectedVisitID and SelectedVisitType, so these must hold the intended patient and
' visit before any fill runs. The surgery and obstetric ultrasound panels are built from field
' descriptor lists that are also stored in EntityList_Surgery and EntityList_ObsUSG.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraVerticalGrid

Imports System.Data.OleDb
Imports DevExpress.XtraTab
Imports System.Data.SqlServerCe
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.IO
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class PatientHistory
    Inherits DevExpress.XtraEditors.XtraForm



    ''' <summary>
    ''' Gives the lab-test combo and the investigation combo the same list of test names. Both
    ''' combos are cleared first, so calling this again replaces the items instead of appending
    ''' duplicates.
    ''' </summary>
    Public Sub FillTestNames()
        Dim db As New DBConn
        Try
            db.Open()
            cmbTestName.Properties.Items.Clear()
            cmbTestInv.Properties.Items.Clear()
            ' UNION merges names from LabTests with names from Investigation and drops any name
            ' found in both. The Order By sorts the combined result, so both combos show one
            ' alphabetical list.
            Dim dr As SqlCeDataReader = db.ExecuteReader("Select Distinct TestName From LabTests union Select TestName From Investigation Order By TestName")
            While dr.Read
                cmbTestName.Properties.Items.Add(dr("TestName"))
                cmbTestInv.Properties.Items.Add(dr("TestName"))
            End While
            dr.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Offers relationship values that were already entered on earlier consent forms. Before any
    ''' consent form is saved, the combo is empty.
    ''' </summary>
    Public Sub FillRelationships()
        Dim db As New DBConn
        Try
            db.Open()
            cmbRelationship.Properties.Items.Clear()
            ' Distinct plus Order By gives each relationship once, in alphabetical order.
            Dim dr As SqlCeDataReader = db.ExecuteReader("Select Distinct Relationship From ConsentForm Order By Relationship")
            While dr.Read
                cmbRelationship.Properties.Items.Add(dr("Relationship"))
            End While
            dr.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the medicine suggestions from two sources: medicines used in earlier treatments, and
    ''' active entries in the Medicines table.
    ''' </summary>
    Public Sub FillMedicines()
        Dim db As New DBConn
        Try
            db.Open()
            cmbMedicine.Properties.Items.Clear()
            ' Medicines with IsActive other than 1 still appear if an earlier Treatment row uses
            ' them. The union takes its column name from the first select, which is why both the
            ' Order By and the reader use Medicine.
            Dim dr As SqlCeDataReader = db.ExecuteReader("Select Distinct Medicine From Treatment union Select Name From Medicines Where IsActive=1 Order By Medicine")
            While dr.Read
                cmbMedicine.Properties.Items.Add(dr("Medicine"))
            End While
            dr.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the Urdu frequency combo in the same way, combining texts from earlier Treatment rows
    ''' with active rows of the UrduText table.
    ''' </summary>
    Public Sub FillUrduText()
        Dim db As New DBConn
        Try
            db.Open()
            cmbUrduFrequency.Properties.Items.Clear()
            ' The result column is named UrduText after the first select, so the Text values from
            ' the second select are read under that name too.
            Dim dr As SqlCeDataReader = db.ExecuteReader("Select Distinct UrduText From Treatment union Select Text From UrduText Where IsActive=1 Order By UrduText")
            While dr.Read
                cmbUrduFrequency.Properties.Items.Add(dr("UrduText"))
            End While
            dr.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads a whole file into a byte array in one call, for storing a document in the database.
    ''' The file is opened read-only. A path that does not exist makes the FileStream constructor
    ''' throw, and the exception reaches the caller.
    ''' </summary>
    Public Shared Function GetDocumentInBinary(ByVal filePath As String) As Byte()
        Dim stream As New FileStream(filePath, FileMode.Open, FileAccess.Read)
        Dim reader As New BinaryReader(stream)
        ' ReadBytes takes an Integer count, so the Long stream length is converted and the file
        ' must fit in that range.
        Dim photo() As Byte = reader.ReadBytes(stream.Length)
        reader.Close()
        stream.Close()
        Return photo
    End Function

    ''' <summary>
    ''' Writes stored bytes back to a file and opens it with the program associated with its
    ''' extension. When bOpen is False the user picks a location; when True the file goes to a fixed
    ''' folder without any prompt. Bytes is only read here, even though it is passed ByRef.
    ''' </summary>
    Public Sub ConvertAndSaveBinaryFile(ByRef Bytes() As Byte, ByVal FileName As String, ByVal bOpen As Boolean)
        ' The extension comes from the stored file name. For example, "scan.pdf" gives ".pdf",
        ' which sets the dialog filter to "File (*.pdf)|*.pdf" and makes AddExtension append .pdf
        ' to a typed name.
        Dim Ext As String = System.IO.Path.GetExtension(FileName)
        Dim FilePath As String
        Dim xSave As New System.Windows.Forms.SaveFileDialog 'Save 
        FilePath = String.Empty
        Dim fs As FileStream
        Dim bw As BinaryWriter
        If bOpen = False Then
            xSave.OverwritePrompt = True
            xSave.Filter = "File (*" & Ext & ")|*" & Ext + ""
            xSave.AddExtension = True
            xSave.RestoreDirectory = True
            xSave.Title = "Where do you want to save the Report?"
            xSave.ShowHelp = True
            xSave.OverwritePrompt = True
            xSave.ShowDialog()

            FilePath = xSave.FileName

            ' Cancelling the dialog leaves FileName empty, so the method returns without writing
            ' or opening anything.
            If FilePath Is Nothing = True Or FilePath = "" Then Exit Sub
        End If

        ' In open mode the bytes are written to the Temp folder under the application path
        ' using the stored file name; in save mode they go to the chosen path. That file is
        ' then opened with its associated program.
        If bOpen Then
            ' FileStream does not create directories, so the Temp folder must already exist under
            ' the application path. A file with the same name is replaced, because the mode below
            ' is FileMode.Create.
            FilePath = GetApplicationPath() & "\Temp\" & FileName
        End If
        'Write the bytes out to the disk
        fs = New FileStream(FilePath, FileMode.Create, FileAccess.Write)
        bw = New BinaryWriter(fs)
        ' The whole array is written in one call. Flush and Close run before Process.Start, so the
        ' file is complete when the associated program opens it.
        bw.Write(Bytes)
        bw.Flush()
        bw.Close()
        fs.Close()
        Process.Start(FilePath)

    End Sub

    ''' <summary>
    ''' Marks cells of the "Select Row" column as handled for the single row handle -999997, which
    ''' stops the grid's default painting for that cell.
    ''' </summary>
    Private Sub GridViewPatients_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles GridViewPatients.CustomDrawCell
        If e.Column.FieldName = "Select Row" And e.RowHandle = -999997 Then
            e.Handled = True
        End If
    End Sub

    Private Sub GridViewPatients_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridViewPatients.FocusedRowChanged

    End Sub

    ''' <summary>
    ''' Colours rows by visit type only in homepage mode, and only for rows that are selected. Mode
    ''' is compared in lower case, so "HomePage" also matches.
    ''' </summary>
    Private Sub GridViewPatients_RowCellStyle(ByVal sender As Object, ByVal e As RowCellStyleEventArgs) Handles GridViewPatients.RowCellStyle
        If GridViewPatients.IsRowSelected(e.RowHandle) And Mode.ToLower = "homepage" Then
            ' Reads the display text of the row's VisitType cell and passes it to
            ' GetColorForVisitType to choose the back colour.
            Dim VisitType As String = GridViewPatients.GetRowCellDisplayText(e.RowHandle, "VisitType")
            e.Appearance.BackColor = GetColorForVisitType(VisitType)
        End If

    End Sub

    ''' <summary>
    ''' Loads everything for the clicked patient after making that patient the only checked row.
    ''' </summary>
    Private Sub GridViewPatients_RowClick(ByVal sender As Object, ByVal e As RowClickEventArgs) Handles GridViewPatients.RowClick
        ' Copies the normal row appearance into HideSelectionRow, so the selected row looks like
        ' an ordinary row while the grid is not focused.
        GridViewPatients.Appearance.HideSelectionRow.Assign(GridViewPatients.PaintAppearance.Row)
        Me.GridViewVisitHistory.ClearSelection()
        ' Clears both the selection and the check marks in the visit-history grid, so no visit
        ' from the previous patient stays marked while the new patient loads.
        ClearCheckSelection(GridViewVisitHistory)
        CheckUnCheckRows(GridViewPatients, GridViewPatients.FocusedRowHandle)
        ' A value of -1 means no patient row is checked after the toggle. This happens, for
        ' example, when clicking an already checked row unchecks it, and then nothing is loaded.
        Dim index As Integer = GetCheckedRowIndex(GridViewPatients)
        If index <> -1 Then
            ' The query uses SelectedMRN, which is not assigned in this method, so it must already
            ' refer to the checked patient. The MRN is inserted directly into the query text.
            Dim SQL As String = "Select MRN, Name, CNIC, Phone, Age, AgeUnit, Sex, City, Address from Patients Where MRN=" & SelectedMRN
            FillVerticalGrid(VGridPatientDetails, SQL, False)
            ' The first tab is shown before ResizeVerticalGrid runs, so the details grid is on
            ' screen when it is sized.
            XtraTabControlPatientHistory.TabPages(0).Show()
            ResizeVerticalGrid(VGridPatientDetails)
            LoadPatientPicture(SelectedMRN)
            FillLabReportsGrid()

            LoadPatientHistory()


            ' In homepage mode the current visit's panels are refreshed first, and the
            ' visit-history list then leaves out SelectedVisitID so the open visit is not listed
            ' twice. In other modes every active token for the MRN is listed.
            If Mode.ToLower = "homepage" Then
                UpdateVisitDetail()
                FillDevexGrid(GridControlVisitHistory, GridViewVisitHistory, "Select VisitID, TokenNumber as Token, Patients.MRN, Patients.Name Patient, Staff.Name Doctor, TokenTimeStamp, VisitType, Status from tokens Inner Join Staff on tokens.doctorid=staff.staffid inner join Patients on Patients.MRN=tokens.MRN Where Tokens.IsActive=1 And Tokens.MRN= " & SelectedMRN & " and VisitID <> " & SelectedVisitID & " Order By VisitID", True, Nothing)
            Else
                FillDevexGrid(GridControlVisitHistory, GridViewVisitHistory, "Select VisitID, TokenNumber as Token, Patients.MRN, Patients.Name Patient, Staff.Name Doctor, TokenTimeStamp, VisitType, Status from tokens Inner Join Staff on tokens.doctorid=staff.staffid inner join Patients on Patients.MRN=tokens.MRN Where Tokens.IsActive=1 And Tokens.MRN= " & SelectedMRN & " Order By VisitID", True, Nothing)
            End If


        End If
    End Sub

    Public Sub FillVitalsGrid()
        ' Reads the vitals recorded for SelectedVisitID, oldest first by datemodified. VisitID is
        ' returned as text by the cast, and MRN is included in each row.
        Dim SQL As String = "Select datemodified as [Date Time], Temperature, BloodPressure, PulseRate, RespiratoryRate, Weight, Height, cast(VisitID as nvarchar) as VisitID, MRN From PatientVitals Where VisitID= " & SelectedVisitID & " Order By datemodified"
        FillVerticalGrid(VGridVitals, SQL, False)
    End Sub

    ''' <summary>
    ''' Refreshes every panel of the selected visit. Fills run before the ResizeVerticalGrid calls
    ''' at the end, so each grid is sized to the rows it has just loaded.
    ''' </summary>
    Public Sub UpdateVisitDetail()
        FillVisitInfoGrid()

        ' The visit type is compared in lower case. For example, "OPD" gives DodgerBlue and
        ' "Indoor - Surgery" gives DeepPink, while any other value gives LightGreen. Nothing
        ' leaves the current colour unchanged.
        If SelectedVisitType Is Nothing Then
        ElseIf SelectedVisitType.ToLower = "opd" Then
            GroupControlVisitDetails.BackColor = Color.DodgerBlue
        ElseIf SelectedVisitType.ToLower = "indoor - surgery" Then
            GroupControlVisitDetails.BackColor = Color.DeepPink
        Else
            GroupControlVisitDetails.BackColor = Color.LightGreen
        End If

        FillVitalsGrid()
        FillInvestigationGrid()
        FillDiagnosisGrid()

        ' The provisional diagnosis, final diagnosis and notes text boxes are each read for
        ' SelectedVisitID and overwritten, including when the visit has no stored text.
        txtProvincialDiagnosis.Text() = GetProvincialDiagnosis(SelectedVisitID)
        txtFinalDiagnosis.Text() = GetFinalDiagnosis(SelectedVisitID)
        txtVisitNotes.Text() = GetVisitNotes(SelectedVisitID)

        FillSurgeryGrid()
        FillGeneralUSGGrid()
        FillObstetricUSGGrid()
        LoadConsentInfo()

        ResizeVerticalGrid(VGridVisitDetails)
        ResizeVerticalGrid(VGridSurgery)
        ResizeVerticalGrid(VGridObsUSG)
        ResizeVerticalGrid(VGridGeneralUSG)

    End Sub

    ''' <summary>
    ''' Describes every row of the surgery panel, then fills the panel with the SurgicalVisits
    ''' record of the selected visit. Each field's default is used for display when no record
    ''' exists: the visit and patient IDs, the current time, the logged-in staff member for each
    ''' staff field, and empty text for notes.
    ''' </summary>
    Public Sub FillSurgeryGrid()
        Dim EntityList As New List(Of JellyEntityClass), SQL, RowFilter As String
        Dim ComboDBInfoList As New List(Of ComboDBInfo)
        Dim LookupEditDBInfoList As New List(Of LookupEditDBInfo)

        ' The final False argument is the same for every descriptor in this method and in
        ' FillObstetricUSGGrid.
        EntityList.Add(New JellyEntityClass("Default", "VisitID", "VisitID", JellyEntityClass.JellyValidationRules.IsNumeric, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBox, SelectedVisitID, False))
        EntityList.Add(New JellyEntityClass("Default", "MRN", "MRN", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBoxReadOnly, SelectedMRN, False))

        ' The visit time defaults to the current time, converted to the application's standard
        ' format by CStandardDateTime.
        EntityList.Add(New JellyEntityClass("Default", "VisitTimeStamp", "Visit Time", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBoxReadOnly, CStandardDateTime(Now), False))
        ' All six staff fields are lookup editors that default to LoginedStaffID. Each one needs a
        ' matching entry in LookupEditDBInfoList below, or its lookup has no data source.
        EntityList.Add(New JellyEntityClass("Default", "DoctorID", "Doctor", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.LookupEdit, LoginedStaffID, False))


        EntityList.Add(New JellyEntityClass("Default", "ProcedurePerformed", "Procedure Performed", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "SurgeryProcedure", "SurgeryProcedure", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))

        EntityList.Add(New JellyEntityClass("Default", "SurgeonID", "Surgeon", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.LookupEdit, LoginedStaffID, False))
        EntityList.Add(New JellyEntityClass("Default", "AnaesthetistID", "Anaesthetist", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.LookupEdit, LoginedStaffID, False))
        EntityList.Add(New JellyEntityClass("Default", "Anaesthsia", "Anaesthsia", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "FirstAssistantToSurgeonID", "1st Assistant To Surgeon", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.LookupEdit, LoginedStaffID, False))
        EntityList.Add(New JellyEntityClass("Default", "SecondAssistantToSurgeonID", "2nd Assistant To Surgeon", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.LookupEdit, LoginedStaffID, False))
        EntityList.Add(New JellyEntityClass("Default", "OTInchargeID", "OT Incharge", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.LookupEdit, LoginedStaffID, False))
        EntityList.Add(New JellyEntityClass("Default", "PostOperativeDiagnosis", "Post Operative Diagnosis", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))

        EntityList.Add(New JellyEntityClass("Default", "Incision", "Incision", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "Findings", "Findings", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "Procedure", "Procedure", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "Drains", "Drains", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "Closure", "Closure", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "OperativeComplications", "Operative Complications", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "SpecimenSentToLab", "Specimen Sent To Lab", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "PatientDestination", "Patient Destination", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "Recommendation", "Recommendation", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "PostOfCare", "Post Of Care", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))

        ' Stores the same list object on the form, so code elsewhere can read these field
        ' descriptors, for example when saving the panel.
        EntityList_Surgery = EntityList

        ' Each entry links a field to Staff, with StaffID as the stored value and Name as the
        ' displayed text. The first argument must match the entity's field name exactly.
        LookupEditDBInfoList.Add(New LookupEditDBInfo("DoctorID", "Staff", "StaffID", "Name"))
        LookupEditDBInfoList.Add(New LookupEditDBInfo("SurgeonID", "Staff", "StaffID", "Name"))
        LookupEditDBInfoList.Add(New LookupEditDBInfo("AnaesthetistID", "Staff", "StaffID", "Name"))
        LookupEditDBInfoList.Add(New LookupEditDBInfo("FirstAssistantToSurgeonID", "Staff", "StaffID", "Name"))
        LookupEditDBInfoList.Add(New LookupEditDBInfo("SecondAssistantToSurgeonID", "Staff", "StaffID", "Name"))
        LookupEditDBInfoList.Add(New LookupEditDBInfo("OTInchargeID", "Staff", "StaffID", "Name"))

        ' Loads the existing surgery record for the visit. VisitID is passed as the key field name
        ' when the vertical grid is filled. No combo fields are defined here, so ComboDBInfoList
        ' stays empty.
        Dim Row As DataRow = GetDataRow("Select * From SurgicalVisits Where VisitID= " & SelectedVisitID & "")
        FillVerticalGrid(VGridSurgery, EntityList, ComboDBInfoList, LookupEditDBInfoList, Row, "VisitID")

    End Sub

    ''' <summary>
    ''' Builds the obstetric ultrasound panel in the same way as FillSurgeryGrid, using the
    ''' ObstetricUSG record of the selected visit.
    ''' </summary>
    Public Sub FillObstetricUSGGrid()
        Dim EntityList As New List(Of JellyEntityClass), SQL, RowFilter As String
        Dim ComboDBInfoList As New List(Of ComboDBInfo)
        Dim LookupEditDBInfoList As New List(Of LookupEditDBInfo)

        EntityList.Add(New JellyEntityClass("Default", "VisitID", "VisitID", JellyEntityClass.JellyValidationRules.IsNumeric, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBox, SelectedVisitID, False))
        EntityList.Add(New JellyEntityClass("Default", "MRN", "MRN", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBoxReadOnly, SelectedMRN, False))
        EntityList.Add(New JellyEntityClass("Default", "DateModified", "Date Time", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBoxReadOnly, CStandardDateTime(Now), False))

        EntityList.Add(New JellyEntityClass("Default", "PresentingComplaint", "Presenting Complaint", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))

        ' Field names here contain spaces and slashes, such as "CRL / Gestational Sac". They are
        ' used exactly as written, so renaming one means changing every place that refers to that
        ' name.
        EntityList.Add(New JellyEntityClass("Default", "CRL / Gestational Sac", "CRL / Gestational Sac", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "Single / Multiple", "Single / Multiple", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "BPD", "BPD", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "FL", "FL", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "Abdominal Circumference", "Abdominal Circumference", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "Placenta", "Placenta", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "Liquor", "Liquor", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "FHR /FM (Beats/mint)", "FHR /FM (Beats/mint)", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "Gross Congenital Anomalies", "Gross Congenital Anomalies", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "Estimated Gestational Age", "Estimated Gestational Age", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "EDD", "EDD", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "Any other Finding", "Any other Finding", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "Conclusive Remarks", "Conclusive Remarks", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))

        ' The only lookup field in this panel. It defaults to the logged-in staff member.
        EntityList.Add(New JellyEntityClass("Default", "Gynecologist ID", "Gynecologist", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.LookupEdit, LoginedStaffID, False))

        ' Like EntityList_Surgery, this keeps the descriptor list on the form for use outside this
        ' method.
        EntityList_ObsUSG = EntityList

        ' The key "Gynecologist ID" includes the space, so it matches the entity field above
        ' exactly.
        LookupEditDBInfoList.Add(New LookupEditDBInfo("Gynecologist ID", "Staff", "StaffID", "Name"))

        ' Reads the ultrasound record for SelectedVisitID. VisitID is again passed as the key
        ' field name when the grid is filled.
        Dim Row As DataRow = GetDataRow("Select * From ObstetricUSG Where VisitID= " & SelectedVisitID & "")
        FillVerticalGrid(VGridObsUSG, EntityList, ComboDBInfoList, LookupEditDBInfoList, Row, "VisitID")


    End Sub


End Class
