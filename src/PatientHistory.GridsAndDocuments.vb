' Loads and saves the patient-history form's data: it builds field lists for the general
' ultrasound and visit-detail vertical grids, fills the lab-report grid and opens a report's
' stored document, and reads or writes consent details, the patient photo and the text history
' entries. The Selected... properties find the current patient and visit from whichever of the
' patients grid or the visit-history grid has a checked row, and the patients grid wins when both
' do. The fill and save methods key their queries on those values. Database work goes through
' DBConn, opened inside Try and closed in Finally, with any exception shown in a message box. The
' grid builders also keep their field lists in form-level fields.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports System.IO
Imports System.IO.Compression
Imports DevExpress.Utils.Menu
Imports DevExpress.Tutorials
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils.Win
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraRichEdit.Commands

Partial Public Class PatientHistory
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Builds one JellyEntityClass per grid row, giving group, column name, caption, validation
    ''' rule, visibility, editor type, default value and a trailing flag. VisitID and MRN default to
    ''' the current selection, DateModified to the current time formatted by CStandardDateTime, and
    ''' the examining doctor to the logged-in staff member. Column names that contain spaces or
    ''' slashes, such as "Uterus / Pelvis", are passed exactly as written.
    ''' </summary>
    Public Sub FillGeneralUSGGrid()

        Dim EntityList As New List(Of JellyEntityClass)
        Dim ComboDBList As New List(Of ComboDBInfo)
        Dim EntityLookupEditList As New List(Of LookupEditDBInfo)

        EntityList.Add(New JellyEntityClass("Default", "VisitID", "VisitID", JellyEntityClass.JellyValidationRules.IsNumeric, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBox, SelectedVisitID, False))
        EntityList.Add(New JellyEntityClass("Default", "MRN", "MRN", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBoxReadOnly, SelectedMRN, False))
        EntityList.Add(New JellyEntityClass("Default", "DateModified", "Date Time", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBoxReadOnly, CStandardDateTime(Now), False))
        EntityList.Add(New JellyEntityClass("Default", "PresentingComplaint", "Presenting Complaint", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "Spleen", "Spleen", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "Pancreas", "Pancreas", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "Liver", "Liver", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "Abdomen", "Abdomen", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "Kidneys", "Kidneys", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "Uterus / Pelvis", "Uterus / Pelvis", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "Bladder", "Bladder", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "Any other Finding", "Any other Finding", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "Conclusive Remarks", "Conclusive Remarks", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.MemoExEdit, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Default", "Examining Doctor ID", "Examining Doctor", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.LookupEdit, LoginedStaffID, False))
        ' Keeps this list in a form-level field so other members of the class can work with the
        ' same row definitions.
        EntityList_GeneralUSG = EntityList

        ' Ties the "Examining Doctor ID" row to the Staff table's StaffID and Name columns, so the
        ' row's value is a staff ID.
        EntityLookupEditList.Add(New LookupEditDBInfo("Examining Doctor ID", "Staff", "StaffID", "Name"))
        ' Reads the saved ultrasound row for the selected visit and hands it to FillVerticalGrid
        ' along with VisitID as the key column name.
        Dim dr As DataRow = GetDataRow("Select * From GeneralUSG Where VisitID= " & SelectedVisitID & "")
        FillVerticalGrid(VGridGeneralUSG, EntityList, ComboDBList, EntityLookupEditList, dr, "VisitID")

    End Sub
    ''' <summary>
    ''' Describes the visit's token record. DoctorID and UpdatedBy are hidden lookup rows, and
    ''' UpdatedBy defaults to the logged-in staff member. TokenNumber and TokenTimeStamp are
    ''' read-only, with defaults of "0" and the current time. CheckupTimeStamp starts as Nothing.
    ''' </summary>
    Public Sub FillVisitInfoGrid()

        Dim EntityList As New List(Of JellyEntityClass)
        Dim ComboDBList As New List(Of ComboDBInfo)
        Dim EntityLookupEditList As New List(Of LookupEditDBInfo)

        EntityList.Add(New JellyEntityClass("Default", "VisitID", "VisitID", JellyEntityClass.JellyValidationRules.IsNumeric, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBox, "MaxID", False))
        EntityList.Add(New JellyEntityClass("Default", "MRN", "MRN", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBox, String.Empty, True))
        EntityList.Add(New JellyEntityClass("Default", "DoctorID", "Doctor", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Hide, JellyEntityClass.JellyControlTypes.LookupEdit, String.Empty, True))
        EntityList.Add(New JellyEntityClass("Default", "TokenNumber", "TokenNumber", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBoxReadOnly, "0", False))
        EntityList.Add(New JellyEntityClass("Default", "DoctorFee", "Doctor Fees", JellyEntityClass.JellyValidationRules.IsNumericGreatherThanZero, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.Spin, 0, True))
        EntityList.Add(New JellyEntityClass("Default", "TokenTimeStamp", "Token Time", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBoxReadOnly, CStandardDateTime(Now), False))
        EntityList.Add(New JellyEntityClass("Default", "CheckupTimeStamp", "Checkup Time", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBoxReadOnly, Nothing, False))

        EntityList.Add(New JellyEntityClass("Default", "VisitType", "Visit Type", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.ComboBox, "OPD", True))
        EntityList.Add(New JellyEntityClass("Default", "Status", "Status", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.ComboBox, "Arrived", False))

        EntityList.Add(New JellyEntityClass("Default", "UpdatedBy", "UpdatedBy", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Hide, JellyEntityClass.JellyControlTypes.LookupEdit, LoginedStaffID, True))

        ' Both lookup rows resolve against the same Staff table, with StaffID stored and Name
        ' shown.
        EntityLookupEditList.Add(New LookupEditDBInfo("DoctorID", "Staff", "StaffID", "Name"))
        EntityLookupEditList.Add(New LookupEditDBInfo("UpdatedBy", "Staff", "StaffID", "Name"))

        ' The VisitType and Status combo rows take their choices from the VisitTypes and
        ' VisitStatus tables.
        ComboDBList.Add(New ComboDBInfo("VisitType", "VisitTypes", "VisitType"))
        ComboDBList.Add(New ComboDBInfo("Status", "VisitStatus", "Status"))
        EntityList_VisitInfo = EntityList

        ' The Select list names the same ten columns as the entity rows above, in the same order,
        ' rather than using Select *.
        Dim dr As DataRow = GetDataRow("Select VisitID, MRN, DoctorID, TokenNumber, DoctorFee, TokenTimeStamp, CheckupTimeStamp, VisitType, Status, UpdatedBy From Tokens Where VisitID= " & SelectedVisitID & "")
        FillVerticalGrid(VGridVisitDetails, EntityList, ComboDBList, EntityLookupEditList, dr, "VisitID")

    End Sub
    ''' <summary>
    ''' Re-lays out all five vertical grids whenever the form changes size.
    ''' </summary>
    Private Sub PatientHistory_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        ResizeVerticalGrid(VGridPatientDetails)
        ResizeVerticalGrid(VGridVisitDetails)
        ResizeVerticalGrid(VGridSurgery)
        ResizeVerticalGrid(VGridObsUSG)
        ResizeVerticalGrid(VGridGeneralUSG)

    End Sub
    ''' <summary>
    ''' The left join to Staff shows the recommender's name under the alias RecommendedBy and still
    ''' keeps tests whose RecommendedBy has no matching staff row. Rows come back oldest first by
    ''' TestDate.
    ''' </summary>
    Public Sub FillLabReportsGrid()

        FillDevexGrid(GridControlLabReports, GridViewLabReports, "Select MRN, TestName, TestDate, Staff.Name RecommendedBy, DocumentName, TestNotes From LabTests Left Join Staff on LabTests.RecommendedBy=Staff.StaffID Where MRN=" & SelectedMRN & " Order by TestDate", False, Nothing)

        ' A MemoExEdit lets long test notes open in a drop-down editor instead of being cut off in
        ' the cell.
        Dim repositoryItemMemoEdit_TestNotes As RepositoryItemMemoExEdit = New RepositoryItemMemoExEdit
        GridViewLabReports.Columns("TestNotes").ColumnEdit = repositoryItemMemoEdit_TestNotes

        ' SingleClick makes a single click on a document name raise OpenLink, which
        ' repItemLink_OpenLink handles.
        Dim repItemLink As RepositoryItemHyperLinkEdit = New RepositoryItemHyperLinkEdit()
        repItemLink.SingleClick = True
        AddHandler repItemLink.OpenLink, AddressOf repItemLink_OpenLink
        GridViewLabReports.Columns("DocumentName").ColumnEdit = repItemLink
        ' The view has to be editable for the memo and link editors to open. The loop below then
        ' locks every other column.
        GridViewLabReports.OptionsBehavior.Editable = True

        ' Field names are compared in lower case. TestNotes and DocumentName stay editable, while
        ' MRN, TestName, TestDate and RecommendedBy become read-only.
        For Each cl As GridColumn In (GridViewLabReports.Columns)

            If Not cl.FieldName.ToLower = "testnotes" And Not cl.FieldName.ToLower = "documentname" Then
                cl.OptionsColumn.AllowEdit = False
            End If

        Next

    End Sub
    ''' <summary>
    ''' Acts on the first selected row rather than on the clicked cell. It exits when nothing is
    ''' selected or when that handle is negative, which is how a DevExpress grid marks group rows.
    ''' </summary>
    Public Sub repItemLink_OpenLink(sender As Object, e As OpenLinkEventArgs)

        Dim selectedIndexes() As Integer = GridViewLabReports.GetSelectedRows
        If selectedIndexes.Length = 0 OrElse (selectedIndexes.Length > 0 AndAlso selectedIndexes(0) < 0) Then
            Exit Sub
        End If

        Dim strMRN As String = CStr(GridViewLabReports.GetDataRow(selectedIndexes(0))("MRN"))
        Dim strTestDate As Date = CDate(GridViewLabReports.GetDataRow(selectedIndexes(0))("TestDate"))
        Dim strTestName As String = CStr(GridViewLabReports.GetDataRow(selectedIndexes(0))("TestName"))
        ' Convert.ToString turns a DBNull document name into an empty string, and
        ' LoadandOpenDocument then rejects it through its Trim check.
        Dim strDocumentName As String = Convert.ToString(GridViewLabReports.GetDataRow(selectedIndexes(0))("DocumentName"))

        LoadandOpenDocument(strTestDate, strTestName, strDocumentName, strMRN)

    End Sub
    ''' <summary>
    ''' Finds the stored file by its date, test name, document name and MRN, and returns early when
    ''' no document name is given.
    ''' </summary>
    Sub LoadandOpenDocument(TestDate As DateTime, TestName As String, DocumentName As String, MRN As String)

        If DocumentName Is Nothing Or DocumentName.Trim = String.Empty Or DocumentName Is DBNull.Value Then
            Exit Sub
        End If

        Dim DBCon As New DBConn
        Try

            DBCon.Open()
            ' Single quotes in the text values are doubled so they stay inside the SQL literals.
            ' The date is formatted by CStandardDateTime so it compares the same way it was
            ' stored. Top 1 picks a single row if several match.
            Dim ByteArr As Byte() = CType(DBCon.ExecuteScalar("Select top 1 [Document] From LabTests Where TestDate='" & CStandardDateTime(TestDate) & "' and TestName='" & TestName.Replace("'", "''") & "' and DocumentName='" & DocumentName.Replace("'", "''") & "' and MRN=" & MRN), Byte())
            ConvertAndSaveBinaryFile(ByteArr, DocumentName, True)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBCon.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Fills the consent controls for the selected visit. If several ConsentForm rows exist, the
    ''' loop overwrites the controls each time, so the last row read is the one that shows.
    ''' </summary>
    Public Sub LoadConsentInfo()


        Dim DBCon As New DBConn
        Try

            DBCon.Open()
            Dim dR As SqlServerCe.SqlCeDataReader = DBCon.ExecuteReader("Select * From ConsentForm Where VisitID=" & SelectedVisitID)
            If dR.HasRows Then
                Do While dR.Read
                    txtGuardianName.Text = CStr(dR("GuardianName"))
                    cmbRelationship.Text = CStr(dR("Relationship"))
                    chkSigned.Checked = CBool(dR("Signed"))
                    LinkLabelConsent.Text = CStr(dR("FileName"))
                Loop
            Else
                ' With no consent row, every field is reset so values from the previously viewed
                ' visit do not linger. The file path box is cleared only in this branch.
                txtGuardianName.Text = String.Empty
                cmbRelationship.Text = String.Empty
                chkSigned.Checked = False
                LinkLabelConsent.Text = "No Consent Form"
                txtConsentFilePath.Text = ""

            End If
            ' The reader is closed here, before Finally closes the connection.
            dR.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBCon.Close()
        End Try

    End Sub
    ''' <summary>
    ''' PictureEdit.LoadImage shows its own file dialog and puts the chosen image into the editor.
    ''' </summary>
    Private Sub btnBrowsePicture_Click(sender As Object, e As EventArgs) Handles btnBrowsePicture.Click

        PictureEditPatient.LoadImage()

    End Sub
    ''' <summary>
    ''' Checks that an image is loaded before checking for a patient, so SavePatientPicture never
    ''' receives a Nothing image.
    ''' </summary>
    Private Sub btnSavePicture_Click(sender As Object, e As EventArgs) Handles btnSavePicture.Click

        If PictureEditPatient.Image Is Nothing Then
            ShowMessageToast(Me, "Please Load Patient Snap", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If

        If Not SelectedMRN <> -1 Then
            ShowMessageToast(Me, "Please Select Patient Record", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If

        SavePatientPicture(SelectedMRN)

    End Sub
    ''' <summary>
    ''' Encodes the editor's image to bytes and writes them to Patients.Snap for the given MRN.
    ''' </summary>
    Public Sub SavePatientPicture(MRN As String)

        Dim outStream As New System.IO.MemoryStream
        Dim imgByteArr As Byte()
        ' Saving in the image's RawFormat keeps the encoding it was loaded with; PNG is used when
        ' that format has no encoder. The caller must ensure Image is not Nothing.
        Dim imgFormat As System.Drawing.Imaging.ImageFormat = PictureEditPatient.Image.RawFormat
        If Not Array.Exists(System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders(), Function(c) c.FormatID = imgFormat.Guid) Then
            imgFormat = System.Drawing.Imaging.ImageFormat.Png
        End If
        PictureEditPatient.Image.Save(outStream, imgFormat)
        ' ToArray copies the encoded bytes out before the stream is closed.
        imgByteArr = outStream.ToArray()
        outStream.Close()

        Dim DBCon As New DBConn

        Try

            DBCon.Open()
            DBCon.ClearParameters()
            ' The image bytes go in as the @Snap parameter instead of being written into the SQL
            ' text.
            DBCon.AddParameter("@Snap", imgByteArr)
            DBCon.ExecuteNonQuery("Update Patients Set Snap=@Snap Where MRN=" & MRN)
            ' The success toast appears only if ExecuteNonQuery returns without throwing.
            ShowMessageToast(Me, "Patient Snap Saved.", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBCon.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Loads the patient's stored photo. A missing patient row gives Nothing from ExecuteScalar,
    ''' and an empty Snap column gives DBNull. Both clear the editor.
    ''' </summary>
    Public Sub LoadPatientPicture(MRN As String)

        Dim DBCon As New DBConn
        Try


            DBCon.Open()
            Dim pictureSource As Object = DBCon.ExecuteScalar("Select Snap From Patients Where MRN=" & MRN)
            If Not pictureSource Is Nothing And Not pictureSource Is DBNull.Value Then
                Dim imgByteArr As Byte() = CType(pictureSource, Byte())
                ' The MemoryStream is left open on purpose, because GDI+ needs the source stream
                ' to stay open for as long as an image made by Image.FromStream is in use.
                Dim InputStream As System.IO.MemoryStream = New System.IO.MemoryStream(imgByteArr)
                PictureEditPatient.Image = Image.FromStream(InputStream)
            Else
                PictureEditPatient.Image = Nothing
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBCon.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Copies the chosen path into txtFilePath. If the dialog is cancelled, FileName is empty and
    ''' the box is cleared.
    ''' </summary>
    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click

        Dim filePath As String

        Dim choofdlog As New OpenFileDialog()
        filePath = ""
        choofdlog.Filter = "All Files(*.*)|*.*"
        choofdlog.ShowDialog()
        filePath = choofdlog.FileName
        txtFilePath.Text = filePath
        If filePath Is Nothing Or filePath = "" Then
            Exit Sub
        End If


    End Sub
    ''' <summary>
    ''' Saves only the history fields on the tab that is currently selected. Each text box is stored
    ''' under its own HistryTypes value. On any other tab nothing is saved and no toast appears.
    ''' </summary>
    Private Sub btnSavePatientHistory_Click(sender As Object, e As EventArgs) Handles btnSavePatientHistory.Click

        If Not SelectedMRN <> -1 Then
            ShowMessageToast(Me, "Please Select Patient Record", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)

            Exit Sub
        End If

        If XtraTabControlPatientHistory.SelectedTabPage Is XtraTabPageHistory Then

            UpdatePatientHistory(SelectedMRN, HistryTypes.Medical, txtMedicalHistory.Text)
            UpdatePatientHistory(SelectedMRN, HistryTypes.Surgical, txtSurgicalHistory.Text)
            UpdatePatientHistory(SelectedMRN, HistryTypes.O_G, txtOGHistory.Text)
            UpdatePatientHistory(SelectedMRN, HistryTypes.Other, txtOthersHistory.Text)

            ShowMessageToast(Me, "Patient History Saved", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)

        ElseIf XtraTabControlPatientHistory.SelectedTabPage Is XtraTabPageAllergies Then

            UpdatePatientHistory(SelectedMRN, HistryTypes.Dust_Allergy, txtDustAllergy.Text)
            UpdatePatientHistory(SelectedMRN, HistryTypes.Food_Allergy, txtFoodAllergy.Text)
            UpdatePatientHistory(SelectedMRN, HistryTypes.General_Allergy, txtGeneralAllergy.Text)

            ShowMessageToast(Me, "Patient Allergies Saved", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)

        ElseIf XtraTabControlPatientHistory.SelectedTabPage Is XtraTabPagePrevMedicine Then

            UpdatePatientHistory(SelectedMRN, HistryTypes.Previous_Medicine, txtPrevMedicineHistory.Text)

            ShowMessageToast(Me, "Patient Prev. Medicines Saved", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)

        End If

    End Sub
    ''' <summary>
    ''' Loads all eight history types for the selected patient, whichever tab is showing, so all
    ''' three tabs are filled at once.
    ''' </summary>
    Public Sub LoadPatientHistory()

        txtDustAllergy.Text = GetPatientHistory(SelectedMRN, HistryTypes.Dust_Allergy)
        txtFoodAllergy.Text = GetPatientHistory(SelectedMRN, HistryTypes.Food_Allergy)
        txtGeneralAllergy.Text = GetPatientHistory(SelectedMRN, HistryTypes.General_Allergy)
        txtMedicalHistory.Text = GetPatientHistory(SelectedMRN, HistryTypes.Medical)
        txtOGHistory.Text = GetPatientHistory(SelectedMRN, HistryTypes.O_G)
        txtOthersHistory.Text = GetPatientHistory(SelectedMRN, HistryTypes.Other)
        txtPrevMedicineHistory.Text = GetPatientHistory(SelectedMRN, HistryTypes.Previous_Medicine)
        txtSurgicalHistory.Text = GetPatientHistory(SelectedMRN, HistryTypes.Surgical)

    End Sub
    ''' <summary>
    ''' Returns the MRN of the checked row in the patients grid, or -1 when no row is checked.
    ''' </summary>
    Public ReadOnly Property SelectedMRN_PatientsGrid As Integer
        Get
            Dim iCheckedRowIndex As Integer = GetCheckedRowIndex(GridViewPatients)
            If iCheckedRowIndex = -1 Then Return -1

            Return CInt(GridViewPatients.GetDataRow(iCheckedRowIndex)("MRN"))
        End Get

    End Property
    ''' <summary>
    ''' Returns the MRN of the checked row in the visit-history grid, or -1 when no row is checked.
    ''' </summary>
    Public ReadOnly Property SelectedMRN_VisitHistoryGrid As Integer
        Get
            Dim iCheckedRowIndex As Integer = GetCheckedRowIndex(GridViewVisitHistory)
            If iCheckedRowIndex = -1 Then Return -1

            Return CInt(GridViewVisitHistory.GetDataRow(iCheckedRowIndex)("MRN"))

        End Get
    End Property
    ''' <summary>
    ''' The patients grid takes precedence. For example, if it has MRN 12 checked and the history
    ''' grid has MRN 7 checked, the result is 12. The result is -1 only when neither grid has a
    ''' checked row.
    ''' </summary>
    Public ReadOnly Property SelectedMRN As Integer
        Get
            If SelectedMRN_PatientsGrid <> -1 Then Return SelectedMRN_PatientsGrid
            If SelectedMRN_VisitHistoryGrid <> -1 Then Return SelectedMRN_VisitHistoryGrid
            Return -1
        End Get
    End Property
    ''' <summary>
    ''' Returns Nothing unless Mode is "homepage" (compared case-insensitively). In any other mode
    ''' the visit type can only come from the visit-history grid.
    ''' </summary>
    Public ReadOnly Property SelectedVisitType_PatientsGrid As String
        Get
            Dim iCheckedRowIndex As Integer = GetCheckedRowIndex(GridViewPatients)
            If iCheckedRowIndex = -1 Or Not Mode.ToLower = "homepage" Then Return Nothing

            Return CStr(GridViewPatients.GetDataRow(iCheckedRowIndex)("VisitType"))
        End Get

    End Property
    Public ReadOnly Property SelectedVisitType_VisitHistoryGrid As String
        Get
            Dim iCheckedRowIndex As Integer = GetCheckedRowIndex(GridViewVisitHistory)
            If iCheckedRowIndex = -1 Then Return Nothing

            Return CStr(GridViewVisitHistory.GetDataRow(iCheckedRowIndex)("VisitType"))

        End Get
    End Property
    ''' <summary>
    ''' Uses the same order as SelectedMRN: the patients grid first, then the visit-history grid,
    ''' and Nothing when neither gives a value.
    ''' </summary>
    Public ReadOnly Property SelectedVisitType As String
        Get

            If Not SelectedVisitType_PatientsGrid Is Nothing Then Return SelectedVisitType_PatientsGrid
            If Not SelectedVisitType_VisitHistoryGrid Is Nothing Then Return SelectedVisitType_VisitHistoryGrid
            Return Nothing

        End Get
    End Property
    ''' <summary>
    ''' Like SelectedVisitType_PatientsGrid, this returns -1 outside "homepage" mode even when a row
    ''' is checked.
    ''' </summary>
    Public ReadOnly Property SelectedVisitID_PatientsGrid As Integer
        Get
            Dim iCheckedRowIndex As Integer = GetCheckedRowIndex(GridViewPatients)
            If iCheckedRowIndex = -1 Or Not Mode.ToLower = "homepage" Then Return -1

            Return CInt(GridViewPatients.GetDataRow(iCheckedRowIndex)("VisitID"))
        End Get

    End Property
    ''' <summary>
    ''' Returns the VisitID of the checked row in the visit-history grid, or -1 when no row is
    ''' checked, whatever the Mode.
    ''' </summary>
    Public ReadOnly Property SelectedVisitID_VisitHistoryGrid As Integer
        Get
            Dim iCheckedRowIndex As Integer = GetCheckedRowIndex(GridViewVisitHistory)
            If iCheckedRowIndex = -1 Then Return -1

            Return CInt(GridViewVisitHistory.GetDataRow(iCheckedRowIndex)("VisitID"))

        End Get
    End Property
End Class
