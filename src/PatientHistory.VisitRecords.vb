' Handles the visit-level tabs of the patient history form: saving lab reports, vitals,
' investigations, treatment, diagnosis, notes, surgery and radiology data, visit status and
' consent forms, and coloring grid rows by visit type. Most save handlers share one shape: check
' SelectedMRN and SelectedVisitID against -1 and show a toast if either is missing, open a DBConn,
' run a command built by cmd, show a confirmation toast, reload the affected grid and lookup
' lists, and close the connection in Finally. SelectedVisitID merges two selection sources, the
' patients grid and the visit history grid. Database exceptions are shown in a message box and not
' rethrown.
#Region "Import"
Imports DevExpress.XtraBars
Imports System.Drawing.Printing
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient
Imports System.IO
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraVerticalGrid.Rows
Imports System.Data.SqlServerCe
Imports DevExpress.XtraGrid
Imports System.ComponentModel
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraReports.UI
Imports DevExpress.Tutorials
Imports DevExpress.XtraCharts
Imports System.Windows.Forms
#End Region

Partial Public Class PatientHistory
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Local Properties "

    ''' <summary>
    ''' Resolves the visit to act on by precedence: the patients-grid selection wins, and the
    ''' visit-history selection is used only when the patients one is -1. For example, patients -1
    ''' and history 57 gives 57, and patients 12 and history 57 gives 12. -1 means no visit, and
    ''' every save handler below treats it that way.
    ''' </summary>
    Public ReadOnly Property SelectedVisitID As Integer
        Get
            If SelectedVisitID_PatientsGrid <> -1 Then
                Return SelectedVisitID_PatientsGrid
            ElseIf SelectedVisitID_VisitHistoryGrid <> -1 Then
                Return SelectedVisitID_VisitHistoryGrid
            Else
                Return -1
            End If
        End Get
    End Property
#End Region

#Region "Patient Visit Information"

    ''' <summary>
    ''' Saves a lab test against the selected patient only. No visit is needed because the insert
    ''' takes SelectedMRN and no visit ID. The test name is checked before the patient, so a blank
    ''' name is reported first even when no patient is chosen.
    ''' </summary>
    Private Sub btnSaveLabReports_Click(sender As Object, e As EventArgs) Handles btnSaveLabReports.Click

        If cmbTestName.Text.Trim = String.Empty Then
            ShowMessageToast(Me, "Please provide Test Name", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)
            cmbTestName.Focus()
            Exit Sub
        End If

        If SelectedMRN = -1 Then
            ShowMessageToast(Me, "Please Select Patient Record", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If

        Dim FileName As String = Nothing
        Dim FileContent() As Byte = Nothing

        ' The attachment is optional. If the path box is empty or names a missing file, FileName
        ' and FileContent stay Nothing and the record is saved without a document.
        If File.Exists(txtFilePath.Text) Then
            FileName = Path.GetFileName(txtFilePath.Text)
            FileContent = GetDocumentInBinary(txtFilePath.Text)
        End If

        Dim SelectCon = New DBConn

        Try
            SelectCon.Open()

            Dim cmdList As SqlCommand = Nothing
            ' With a file, the command is built with the placeholder "@Document" and the bytes are
            ' bound under that same name on the next line. Without a file, the literal "NULL" is
            ' passed instead so the document column is written as null.
            If Not FileContent Is Nothing Then
                cmdList = cmd.GetCommand_LabTests_Insert(SelectedMRN, cmbTestName.Text, txtLabNotes.Text, dtpLabDate.DateTime, Now, _
                                                         LoginedStaffID, CInt(LookUpEditDoctor.EditValue), FileName, "@Document")
                cmdList.Parameters.AddWithValue("@Document", FileContent)
            Else
                cmdList = cmd.GetCommand_LabTests_Insert(SelectedMRN, cmbTestName.Text, txtLabNotes.Text, dtpLabDate.DateTime, Now, _
                                                         LoginedStaffID, CInt(LookUpEditDoctor.EditValue), FileName, "NULL")
            End If
            SelectCon.ExecuteNonQuery(cmdList, True)
            ShowMessageToast(Me, "Lab Tests Saved.", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)
            ' Reloads the lab grid and the test-name list so the new entry and any new test name
            ' appear at once.
            FillLabReportsGrid()
            FillTestNames()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs even when the insert throws, so the connection is closed on every path once it
            ' has been created.
            SelectCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Colors patient rows by visit type only in "homepage" mode (compared case-insensitively) and
    ''' only for data rows. Negative DevExpress handles, such as group rows, are skipped.
    ''' </summary>
    Private Sub GridViewPatients_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles GridViewPatients.RowStyle
        Dim visitType As String
        If e.RowHandle >= 0 And Mode.ToLower = "homepage" Then
            visitType = GridViewPatients.GetRowCellDisplayText(e.RowHandle, "VisitType")
            e.Appearance.BackColor = GetColorForVisitType(visitType)
        End If
    End Sub

    ''' <summary>
    ''' Records vitals for the selected visit. Both a patient and a visit must be selected.
    ''' </summary>
    Private Sub btnSaveVitals_Click(sender As Object, e As EventArgs) Handles btnSaveVitals.Click
        If SelectedMRN = -1 Or SelectedVisitID = -1 Then
            ShowMessageToast(Me, "Please Select Patient/Visit Record", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If

        ' Rejects the save only when all six fields are blank. If only weight holds "70", the
        ' check passes and the other five values are saved as empty text. Values are passed as raw
        ' text, with no numeric parsing here.
        If txtBloodPressure.Text.Trim = String.Empty And txtHeight.Text.Trim = String.Empty And txtWeight.Text.Trim = String.Empty And txtPulseRate.Text.Trim = String.Empty And txtTemperature.Text.Trim = String.Empty And txtRespiratoryRate.Text.Trim = String.Empty Then
            ShowMessageToast(Me, "Please provide Vitals.", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If

        Dim conn = New DBConn
        Try
            conn.Open()
            conn.ExecuteNonQuery(cmd.GetCommand_PatientVitals_Insert(SelectedVisitID, SelectedMRN, txtBloodPressure.Text, txtTemperature.Text, txtPulseRate.Text, _
                                                      txtRespiratoryRate.Text, txtWeight.Text, txtHeight.Text, Now, LoginedStaffID), True)
            ShowMessageToast(Me, "Vitals Recorded.", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)
            FillVitalsGrid()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' For selected rows, each cell is given the same visit-type color that RowStyle applies, so a
    ''' selected visit keeps its type color cell by cell.
    ''' </summary>
    Private Sub GridViewVisitHistory_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles GridViewVisitHistory.RowCellStyle
        Dim visitType As String
        If GridViewVisitHistory.IsRowSelected(e.RowHandle) Then
            visitType = GridViewVisitHistory.GetRowCellDisplayText(e.RowHandle, "VisitType")
            e.Appearance.BackColor = GetColorForVisitType(visitType)
        End If
    End Sub

    ''' <summary>
    ''' Makes the visit history the active selection by clearing both the normal and the check
    ''' selection in the patients grid. It then updates the checks for the focused row and reloads
    ''' the visit detail only if GetCheckedRowIndex still finds a checked row, i.e. does not return
    ''' -1.
    ''' </summary>
    Private Sub GridViewVisitHistory_RowClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles GridViewVisitHistory.RowClick
        GridViewPatients.ClearSelection()
        ClearCheckSelection(GridViewPatients)
        CheckUnCheckRows(GridViewVisitHistory, GridViewVisitHistory.FocusedRowHandle)
        If GetCheckedRowIndex(GridViewVisitHistory) <> -1 Then
            UpdateVisitDetail()
        End If
    End Sub

    Private Sub GridViewVisitHistory_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles GridViewVisitHistory.RowStyle
        Dim visitType As String
        If e.RowHandle >= 0 Then
            visitType = GridViewVisitHistory.GetRowCellDisplayText(e.RowHandle, "VisitType")
            e.Appearance.BackColor = GetColorForVisitType(visitType)
        End If
    End Sub

    ''' <summary>
    ''' Maps a visit type to a row color, ignoring case. "OPD" gives DodgerBlue and "Indoor -
    ''' Surgery" gives DeepPink. Any other text, including an empty string, falls through to
    ''' LightGreen. No return type is declared, so callers receive the Color as Object.
    ''' </summary>
    Public Function GetColorForVisitType(VisitType As String)
        If VisitType.ToLower = "opd" Then
            Return Color.DodgerBlue
        ElseIf VisitType.ToLower = "indoor - surgery" Then
            Return Color.DeepPink
        Else
            'indoor general 
            Return Color.LightGreen

        End If
    End Function

#End Region

#Region " Investigation Info "

    ''' <summary>
    ''' Stores a recommended test for the current visit. The patient and visit are checked before
    ''' the test name.
    ''' </summary>
    Private Sub btnSaveInv_Click(sender As Object, e As EventArgs) Handles btnSaveInv.Click

        If SelectedMRN = -1 Or SelectedVisitID = -1 Then
            ShowMessageToast(Me, "Please Select Patient/Visit Record", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If

        If cmbTestInv.Text.Trim = String.Empty Then
            ShowMessageToast(Me, "Please provide Test Name", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)
            cmbTestInv.Focus()
            Exit Sub
        End If

        Dim conn = New DBConn

        Try

            conn.Open()
            conn.ExecuteNonQuery(cmd.GetCommand_Investigation_Insert(SelectedVisitID, SelectedMRN, cmbTestInv.Text, txtNotesInv.Text, Now, LoginedStaffID), True)
            ShowMessageToast(Me, "Test Recommendation Recorded.", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)
            FillInvestigationGrid()
            ' Reloads the investigation grid and the shared test-name list, which the lab report
            ' combo also relies on.
            FillTestNames()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Loads the current visit's investigations ordered by DateModified, which is shown under the
    ''' alias DateTime. It then attaches a memo editor to TestNotes. The grid is made editable, but
    ''' the loop locks every column except TestNotes, compared case-insensitively by field name.
    ''' </summary>
    Public Sub FillInvestigationGrid()
        FillDevexGrid(GridControlInv, GridViewInv, "Select VisitID, MRN, TestName, DateModified DateTime, TestNotes From Investigation Where VisitID=" & SelectedVisitID & " Order by DateModified", False, Nothing)
        Dim edtLabNotes = New RepositoryItemMemoExEdit
        GridViewInv.Columns("TestNotes").ColumnEdit = edtLabNotes
        GridViewInv.OptionsBehavior.Editable = True
        For Each col As GridColumn In GridViewInv.Columns
            If col.FieldName.ToLower <> "testnotes" Then
                col.OptionsColumn.AllowEdit = False
            End If
        Next
    End Sub

#End Region

#Region " Treatment Information "

    ''' <summary>
    ''' Loads the Treatment rows (UrduText and Medicine) of the current visit into the medicines
    ''' grid.
    ''' </summary>
    Public Sub FillDiagnosisGrid()
        FillDevexGrid(GridControlMediciens, GridViewMedicines, "Select UrduText, Medicine From Treatment Where VisitID=" & SelectedVisitID & " ", False, Nothing)
    End Sub

    Private Sub btnAddMedicines_Click(sender As Object, e As EventArgs) Handles btnAddMedicines.Click
        If SelectedMRN = -1 Or SelectedVisitID = -1 Then
            ShowMessageToast(Me, "Please Select Patient/Visit Record", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If

        ' Needs at least one of the two values. A blank medicine with a filled frequency passes,
        ' and the blank one is saved as empty text.
        If cmbMedicine.Text.Trim = String.Empty And cmbUrduFrequency.Text.Trim = String.Empty Then
            ShowMessageToast(Me, "Please Select either Medicine or Frequency.", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If

        Dim conn = New DBConn

        Try

            conn.Open()
            conn.ExecuteNonQuery(cmd.GetCommand_Treatment_Insert(SelectedVisitID, SelectedMRN, cmbMedicine.Text, cmbUrduFrequency.Text), True)
            ShowMessageToast(Me, "Medicine/Recommendation Recorded.", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)
            ' Reloads the grid and both combo sources so newly typed medicines or frequencies
            ' become selectable.
            FillDiagnosisGrid()
            FillMedicines()
            FillUrduText()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' No text is validated, so blank provisional or final diagnosis text is passed as is. There is
    ''' no Try block here, and the toast follows whenever UpdateDiagnosis returns.
    ''' </summary>
    Private Sub btnAddDiagnosis_Click(sender As Object, e As EventArgs) Handles btnAddDiagnosis.Click

        If SelectedMRN = -1 Or SelectedVisitID = -1 Then
            ShowMessageToast(Me, "Please Select Patient/Visit Record", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If

        UpdateDiagnosis(SelectedVisitID, SelectedMRN, txtProvincialDiagnosis.Text, txtFinalDiagnosis.Text)
        ShowMessageToast(Me, "Diagnosis Recorded.", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)
    End Sub

    ''' <summary>
    ''' Like the diagnosis handler, this passes the notes text unchecked and shows the toast
    ''' whenever UpdateVisitNotes returns.
    ''' </summary>
    Private Sub btnAddNotes_Click(sender As Object, e As EventArgs) Handles btnAddNotes.Click

        If SelectedMRN = -1 Or SelectedVisitID = -1 Then
            ShowMessageToast(Me, "Please Select Patient/Visit Record", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If

        UpdateVisitNotes(SelectedVisitID, SelectedMRN, txtVisitNotes.Text)
        ShowMessageToast(Me, "Notes Recorded.", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)
    End Sub

    Private Sub btnSaveSurgery_Click(sender As Object, e As EventArgs) Handles btnSaveSurgery.Click

        If SelectedMRN = -1 Or SelectedVisitID = -1 Then
            ShowMessageToast(Me, "Please Select Patient/Visit Record", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If
        ' Saves the surgery vertical grid into SurgicalVisits, keyed by VisitID. A False return
        ' stops the handler before the success toast.
        If SaveVerticalGridRecord(VGridSurgery, EntityList_Surgery, "SurgicalVisits", "VisitID", SelectedVisitID) = False Then Exit Sub
        ShowMessageToast(Me, "Surgery Information Recorded.", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)

    End Sub

    Private Sub btnSaveRadiology_Click(sender As Object, e As EventArgs) Handles btnSaveRadiology.Click
        If SelectedMRN = -1 Or SelectedVisitID = -1 Then
            ShowMessageToast(Me, "Please Select Patient/Visit Record", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If
        ' Saves the two radiology grids in order. If the general save returns False, the obstetric
        ' one is not tried. If only the obstetric save fails, the general data stays saved and no
        ' toast is shown.
        If SaveVerticalGridRecord(VGridGeneralUSG, EntityList_GeneralUSG, "GeneralUSG", "VisitID", SelectedVisitID) = False Then Exit Sub
        If SaveVerticalGridRecord(VGridObsUSG, EntityList_ObsUSG, "ObstetricUSG", "VisitID", SelectedVisitID) = False Then Exit Sub
        ShowMessageToast(Me, "Radiology Information Recorded.", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)

    End Sub

    Private Sub btnSaveStatus_Click(sender As Object, e As EventArgs) Handles btnSaveStatus.Click
        Dim VisitStatus As String = String.Empty
        ' Scans every category row's editor children for one named "Status". If several match, the
        ' last one wins.
        For Each row As CategoryRow In VGridVisitDetails.Rows
            For Each childrow As EditorRow In row.ChildRows
                If childrow.Name = "Status" Then
                    VisitStatus = CStr(childrow.Properties.Value)
                End If
            Next
        Next
        ' An empty status gets the error toast before any visit check, so a visit is only required
        ' once a status value exists.
        If VisitStatus <> String.Empty Then
            ' The shown visit detail may stay after its visit selection was cleared.
            If SelectedVisitID = -1 Then
                ShowMessageToast(Me, "Please Select Patient/Visit Record", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)
                Exit Sub
            End If
            Dim conn = New DBConn
            Try
                conn.Open()
                conn.ClearParameters()
                ' Only the status is bound as a parameter. The timestamp, formatted by
                ' CStandardDateTime, and the integer visit ID are concatenated into the SQL.
                conn.AddParameter("@Status", VisitStatus)
                ' Writes the status and the current check-up time onto the visit's Tokens row.
                conn.ExecuteNonQuery("Update Tokens Set Status=@Status, CheckupTimeStamp='" & CStandardDateTime(Now) & "' Where VisitID=" & SelectedVisitID)
                ShowMessageToast(Me, "Visit Status Updated.", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                conn.Close()
            End Try
        Else
            ShowMessageToast(Me, "Error in updating status.", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)
        End If


    End Sub

#End Region

#Region " Consent Form Information "

    Private Sub GridViewPatients_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles GridViewPatients.SelectionChanged

    End Sub

    ''' <summary>
    ''' Saves the consent form. The guardian name is checked first, then the visit. SelectedMRN is
    ''' not checked here.
    ''' </summary>
    Private Sub btnSaveConsentInfo_Click(sender As Object, e As EventArgs) Handles btnSaveConsentInfo.Click

        If txtGuardianName.Text.Trim = String.Empty Then
            ShowMessageToast(Me, "Please provide Guardian Name", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)
            txtGuardianName.Focus()
            Exit Sub
        End If

        If SelectedVisitID = -1 Then
            ShowMessageToast(Me, "Please Select Patient/Visit Record", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If

        Dim FileName As String = Nothing
        Dim FileContent() As Byte = Nothing

        If File.Exists(txtConsentFilePath.Text) Then
            FileName = Path.GetFileName(txtConsentFilePath.Text)
            FileContent = GetDocumentInBinary(txtConsentFilePath.Text)
        End If

        Dim conn = New DBConn
        Try

            conn.Open()
            Dim cmdList As SqlCommand = Nothing
            ' ExecuteScalar yields Nothing when no consent row exists for the visit, which selects
            ' the insert path. Any existing row selects the update path, so each visit is meant to
            ' have at most one consent row.
            Dim obj = conn.ExecuteScalar("Select 1 From ConsentForm Where VisitID=" & SelectedVisitID)
            If obj Is Nothing Then
                If Not FileContent Is Nothing Then
                    ' On insert, the stored file name comes from the link label text. The document
                    ' uses the same "@Document" or "NULL" placeholder pattern as the lab report
                    ' save.
                    cmdList = cmd.GetCommand_ConsentForm_Insert(SelectedVisitID, SelectedMRN, txtGuardianName.Text, cmbRelationship.Text, _
                                                                chkSigned.Checked, LinkLabelConsent.Text, "@Document")
                    cmdList.Parameters.AddWithValue("@Document", FileContent)

                Else
                    cmdList = cmd.GetCommand_ConsentForm_Insert(SelectedVisitID, SelectedMRN, txtGuardianName.Text, cmbRelationship.Text, _
                                                                chkSigned.Checked, LinkLabelConsent.Text, "NULL")
                End If
                conn.ExecuteNonQuery(cmdList, True)
            Else
                ' On update, the guardian fields are written first. The document and file name are
                ' replaced only when a new file exists, so leaving the path blank keeps the stored
                ' document.
                cmdList = cmd.GetCommand_ConsentForm_Update(SelectedVisitID, SelectedMRN, txtGuardianName.Text, cmbRelationship.Text, _
                                                                chkSigned.Checked)
                conn.ExecuteNonQuery(cmdList, True)

                If Not FileContent Is Nothing Then
                    conn.ClearParameters()
                    conn.AddParameter("@Document", FileContent)
                    ' The label text passes through ReplaceQuotes because it is concatenated into
                    ' the SQL rather than bound.
                    conn.ExecuteNonQuery("Update ConsentForm Set Document=@Document, FileName='" & ReplaceQuotes(LinkLabelConsent.Text) & "' Where VisitID=" & SelectedVisitID)
                End If
            End If

            ShowMessageToast(Me, "Consent Info Saved.", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)
            FillRelationships()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The dialog result is not checked. On cancel, FileName is "", so the path box is cleared and
    ''' the method returns before the label changes, and the label keeps the previous file name.
    ''' </summary>
    Private Sub btnAttachConsent_Click(sender As Object, e As EventArgs) Handles btnAttachConsent.Click
        Dim open As OpenFileDialog = New OpenFileDialog()
        Dim Title As String = ""
        open.Filter = "All Files(*.*)|*.*"
        open.ShowDialog()
        Title = open.FileName
        txtConsentFilePath.Text = Title
        If (Title Is Nothing Or Title = "") Then
            Return
        End If
        LinkLabelConsent.Text = Path.GetFileName(Title)
    End Sub

    ''' <summary>
    ''' Fetches the current visit's consent document and hands it to ConvertAndSaveBinaryFile, using
    ''' the label text as the file name. DBNull becomes Nothing. Nothing is written when there is no
    ''' document or when the label shows the "No Consent Form" text.
    ''' </summary>
    Private Sub LinkLabelConsent_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelConsent.LinkClicked


        Dim con = New DBConn
        Try
            con.Open()
            Dim dr As SqlCeDataReader = con.ExecuteReader("Select Document From ConsentForm Where VisitID=" & SelectedVisitID)
            Dim Document() As Byte
            While dr.Read
                Document = If(dr.Item("Document") Is DBNull.Value, Nothing, CType(dr.Item("Document"), Byte()))
                If (Not Document Is Nothing) And LinkLabelConsent.Text <> "No Consent Form" Then
                    ConvertAndSaveBinaryFile(Document, LinkLabelConsent.Text, True)
                End If
            End While
            ' Closes the reader before Finally closes the connection.
            dr.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
    End Sub

#End Region

#Region " Timers "

    ''' <summary>
    ''' Each tick calls the three tab-blink routines in turn: allergies, previous medicine and
    ''' consent.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        BlinkTabPageAllergies()
        BlinkTabPagePrevMedicine()
        BlinkTabPageConsent()
    End Sub


#End Region

End Class
