' Provides a generic editor for one database table: a master grid lists the table's rows, and a
' docked vertical grid shows one record with an editor per column. Which editor each column gets
' comes from the EntityList metadata. The caller must set DBTableName, DBKeyColumnName,
' EntityList, ComboInfoList and LookupEditInfoList before the form loads, because Load fills the
' master grid and every later step reads them. A row click or the New button runs
' FillVerticalGrid, and Save then validates against the same metadata before writing and refilling
' the grid. The shared flags bCopyMRN and SelectedMRN carry a patient MRN from a Patients form
' into the Tokens form's next FillVerticalGrid.
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns
Imports System.Data.SqlServerCe
Imports DevExpress.Utils
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraReports.UI



Public Class JellyEntityFormSimple

    ''' <summary>
    ''' One entry per table column. FillVerticalGrid walks this list in order, so it fixes the order
    ''' of editors, and a category appears where its first entry appears. Every entry gets an editor
    ''' row whatever its visibility setting.
    ''' </summary>
    Public EntityList As New List(Of JellyEntityClass)
    ''' <summary>
    ''' Besides naming the table, this value switches on the extra behaviour for "Patients",
    ''' "Tokens" and "HospitalInfo" in Load, the button handler, FillVerticalGrid and
    ''' CellValueChanged.
    ''' </summary>
    Public DBTableName As String
    ''' <summary>
    ''' The editor row with this name is always disabled, and its current value is passed to the
    ''' save helper.
    ''' </summary>
    Public DBKeyColumnName As String
    ''' <summary>
    ''' Entries are matched to editors by PopulateForColumnName. Each matching entry adds items to
    ''' that column's combo, and a combo column with no match stays empty.
    ''' </summary>
    Public ComboInfoList As New List(Of ComboDBInfo)
    ''' <summary>
    ''' Matched the same way as ComboInfoList, for LookupEdit columns.
    ''' </summary>
    Public LookupEditInfoList As New List(Of LookupEditDBInfo)
    Public Title As String
    ''' <summary>
    ''' When True, Load disables the third button of btnGroup by index, so this relies on the
    ''' designer's button order.
    ''' </summary>
    Public bDisableDeleteButton As Boolean = False

    Dim currentGroupName As String
    ''' <summary>
    ''' Set only while ResizeControls runs, so that the form's Resize handler ignores the resizes
    ''' that method itself causes.
    ''' </summary>
    Dim bResizing As Boolean = False
    ''' <summary>
    ''' Stays True until ShowDetailsPane first runs; until then the form's Resize handler does
    ''' nothing.
    ''' </summary>
    Dim bFirstTime As Boolean = True

#Region "FORM INITIALIZATION"
    ''' <summary>
    ''' Builds a fixed Employee definition. Each entry gives category, column name, caption,
    ''' validation rule, visibility, control type and default value.
    ''' </summary>
    Public Sub InitializeData()
        DBTableName = "Employee"
        DBKeyColumnName = "Employee_ID"

        ' "MaxID" is a marker, not a value: for a TextBox entry, FillVerticalGrid swaps it for
        ' GetMaxID(DBTableName, DBKeyColumnName) when a new record is opened.
        EntityList.Add(New JellyEntityClass("Personal Information", "Employee_ID", "Employee ID", JellyEntityClass.JellyValidationRules.IsNumeric, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBox, "MaxID", False))
        EntityList.Add(New JellyEntityClass("Personal Information", "First_Name", "First Name", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBox, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Personal Information", "Last_Name", "Last Name", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBox, String.Empty, False))
        ' Now is read here, when the definition is built, not each time a new record is opened.
        EntityList.Add(New JellyEntityClass("Personal Information", "Date_of_Birth", "Date of Birth", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.DatePicker, Now, False))
        EntityList.Add(New JellyEntityClass("Address", "Country", "Country", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.ComboBox, "Pakistan", False))
        EntityList.Add(New JellyEntityClass("Address", "Email_Address", "Email", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBox, String.Empty, False))
        EntityList.Add(New JellyEntityClass("Personal Information", "Age", "Age", JellyEntityClass.JellyValidationRules.IsNumericGreatherThanZero, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.Spin, 0, False))
        EntityList.Add(New JellyEntityClass("Personal Information", "IsActive", "Active", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Hide, JellyEntityClass.JellyControlTypes.CheckBox, True, False))
        ' The grid is filled before the combo source is added, which works because only
        ' FillVerticalGrid reads ComboInfoList.
        FillDevexGrid(GridControlMain, GridViewMain, DBTableName, EntityList)
        ComboInfoList.Add(New ComboDBInfo("Country", "Country", "Country"))
    End Sub

    ''' <summary>
    ''' Sets the caption, adds or disables table-specific buttons, collapses the details panel, then
    ''' fills the grid and syncs the filter checkboxes with the grid's options.
    ''' </summary>
    Private Sub JellyEntityFormSimple_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = Title

        If bDisableDeleteButton Then btnGroup.Properties.Buttons(2).Enabled = False

        ' The added button's Tag must equal the text that btnGroup_ButtonClick compares against,
        ' and the group is widened to fit the extra button.
        If DBTableName = "Patients" Then
            Dim btn As New EditorButton
            btn.Caption = "Issue Token"
            btn.ToolTip = "Issue Token"
            btn.Tag = "Issue Token"
            btn.Image = My.Resources.Resources.token_32_32
            btn.Kind = ButtonPredefines.Glyph
            btn.ImageLocation = ImageLocation.MiddleCenter
            btnGroup.Properties.Buttons.Add(btn)
            btnGroup.Width = 400
        ElseIf DBTableName = "Tokens" Then
            Dim btn1 As New EditorButton
            btn1.Caption = "Print Token"
            btn1.ToolTip = "Print Token"
            btn1.Tag = "Print Token"
            btn1.Image = My.Resources.Resources.print_icon32_32
            btn1.Kind = ButtonPredefines.Glyph
            btn1.ImageLocation = ImageLocation.MiddleCenter
            btnGroup.Properties.Buttons.Add(btn1)
            btnGroup.Width = 400
        ElseIf DBTableName = "HospitalInfo" Then
            ' Buttons are disabled by position, not by Tag, so this depends on the designer's
            ' button order.
            btnGroup.Properties.Buttons(0).Enabled = False
            btnGroup.Properties.Buttons(2).Enabled = False
        End If

        ' With the panel set to AutoHide and then hidden at once, it starts collapsed.
        ' ResizeControls counts an auto-hidden panel as 12 pixels wide.
        DockPanelDetails.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        DockPanelFilter.Options.ShowCloseButton = False
        DockPanelDetails.Options.ShowCloseButton = False

        DockPanelDetails.HideImmediately()

        FillDevexGrid(GridControlMain, GridViewMain, DBTableName, EntityList)
        ' Copies the grid's current options into the checkboxes before any CheckedChanged handler
        ' writes them back.
        InitEditors()
        InitFiltering()
    End Sub
    ''' <summary>
    ''' Picks the action by the Tag text of the pressed button, so buttons added at run time need
    ''' matching Tags.
    ''' </summary>
    Private Sub btnGroup_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnGroup.ButtonClick
        If (e.Button.Tag = "Save") Then
            ' Nothing is saved unless every rule passes. After a successful save the master grid
            ' is refilled, and the details grid keeps its values.
            If ValidateControls() = False Then Exit Sub
            Dim bSaveSuccessful As Boolean = SaveVerticalGridRecord(VGridControlDetails, EntityList, DBTableName, DBKeyColumnName, GetVerticalGridColumnValue(VGridControlDetails, DBKeyColumnName))
            If bSaveSuccessful = False Then Exit Sub
            ShowMessageToast("Record Saved Successfully.", ToastPosition.CurrentMousePosition, ToastIcon.Information)
            FillDevexGrid(GridControlMain, GridViewMain, DBTableName, EntityList)

        ElseIf (e.Button.Tag = "New") Then
            FillVerticalGrid()
            ShowDetailsPane()
        ElseIf (e.Button.Tag = "Delete") Then
            ' Only the first selected row is acted on, even when several rows are selected.
            If GridViewMain.SelectedRowsCount = 0 Then
                ShowMessageToast("Please select some record to be deleted.", ToastPosition.CurrentMousePosition, ToastIcon.Information)
                Exit Sub
            End If
            Dim MB As DialogResult = MessageBox.Show("Selected Record and all associated records will be deleted. Continue?", "Delete Confirmation", MessageBoxButtons.YesNo)
            If MB = DialogResult.Yes Then
                ' The key of the first selected row is converted to text and passed on, then the
                ' grid is refilled to show the result.
                DeactiveRecord(DBTableName, DBKeyColumnName, CStr(GridViewMain.GetDataRow(GridViewMain.GetSelectedRows(0))(DBKeyColumnName)))
                FillDevexGrid(GridControlMain, GridViewMain, DBTableName, EntityList)
                ShowMessageToast("Record Deleted Successfully.", ToastPosition.CurrentMousePosition, ToastIcon.Information)
            End If
        ElseIf (e.Button.Tag = "Issue Token") Then 'issue a new token for a pateint
            If GridViewMain.SelectedRowsCount = 0 Then
                ShowMessageToast("Please select some Patinet record.", ToastPosition.CurrentMousePosition, ToastIcon.Information)
                Exit Sub
            End If

            ' The cast requires the MDI parent to be MDIMain. The flags must be set before
            ' NewForm.FillVerticalGrid runs, because that call reads them to copy the MRN into the
            ' Tokens form's MRN row and then clears them.
            Dim NewForm As JellyEntityFormSimple = CType(Me.MdiParent, MDIMain).ShowTokensTab()
            bCopyMRN = True
            ' The selected row must have an MRN column; its value goes into the shared
            ' SelectedMRN.
            SelectedMRN = CStr(GridViewMain.GetDataRow(GridViewMain.GetSelectedRows(0))("MRN"))
            NewForm.FillVerticalGrid()
            NewForm.ShowDetailsPane()
        ElseIf (e.Button.Tag = "Print Token") Then 'save and print the current token
            ' No rows means the details grid was never filled, by either a row click or New.
            If VGridControlDetails.Rows.Count = 0 Then
                ShowMessageToast("Please select some Token record.", ToastPosition.CurrentMousePosition, ToastIcon.Information)
                Exit Sub
            End If

            If ValidateControls() = False Then Exit Sub
            ' Uses the same validate-then-save order as Save, so a printed token always matches a
            ' stored record. The VisitID editor row read next must exist in the Tokens definition.
            If SaveVerticalGridRecord(VGridControlDetails, EntityList, DBTableName, DBKeyColumnName, GetVerticalGridColumnValue(VGridControlDetails, DBKeyColumnName)) = False Then Exit Sub
            FillDevexGrid(GridControlMain, GridViewMain, DBTableName, EntityList)

            ' The typed dataset is filled from the database and set as the report's data source
            ' before the preview opens.
            Dim ds As New DSToken
            FillTokensDataset(ds, VGridControlDetails.Rows.Item("VisitID").Properties.Value.ToString)

            Dim rpt As New XtraReportToken
            rpt.DataSource = ds
            rpt.ShowPreview()

        End If
    End Sub

    ''' <summary>
    ''' Runs two queries on one connection: one hospital header row into DS.HospitalInfo, then the
    ''' token joined to its patient and doctor into DS.Tokens. Any exception is shown in a message
    ''' box, rows added before it stay in DS, and the connection is closed in every case.
    ''' </summary>
    Public Sub FillTokensDataset(ByRef DS As DSToken, VisitID As String)
        Dim DB As New DBConn
        Dim Query As String = ""

        Try
            DB.Open()

            'get hospital info
            Query = "Select top 1 * From  HospitalInfo"
            ' "top 1" limits the header to a single row, so the loop adds at most one HospitalInfo
            ' row.
            Dim Dr As SqlCeDataReader = DB.ExecuteReader(Query)
            While Dr.Read = True
                DS.HospitalInfo.AddHospitalInfoRow(CStr(Dr("Name")), CStr(Dr("Address")), CStr(Dr("Phone")))
            End While
            Dr.Close()

            'get token info
            Query = "Select TokenNumber, TokenTimeStamp, T.MRN, P.Name Patient, Age, AgeUnit, Sex, P.Phone, DoctorFee, S.Name Doctor "
            ' CLng converts VisitID before it is joined into the text, so text such as "abc"
            ' throws InvalidCastException before any query runs. "42" gives "... Where
            ' VisitID=42".
            Query &= "From Tokens T Inner Join Patients P on P.MRN=T.MRN Inner Join Staff S on S.StaffID=T.DoctorID Where VisitID=" & CLng(VisitID)
            Dr = DB.ExecuteReader(Query)
            While Dr.Read = True
                ' Phone is the one column mapped from DBNull to Nothing. CStr of DBNull would
                ' raise InvalidCastException.
                DS.Tokens.AddTokensRow(CStr(Dr("TokenNumber")), CDate(Dr("TokenTimeStamp")), CStr(Dr("MRN")), CStr(Dr("Patient")), CStr(Dr("Age")), CStr(Dr("AgeUnit")), CStr(Dr("Sex")), CStr(If(Dr("Phone") Is DBNull.Value, Nothing, Dr("Phone"))), CStr(Dr("DoctorFee")), CStr(Dr("Doctor")))
            End While
            Dr.Close()
        Catch Ex As Exception
            MsgBox(Ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    Public Sub InitFiltering()
        Dim Criteria1 As CriteriaOperator = New BinaryOperator("BirthDate", New DateTime(1957, 5, 1), BinaryOperatorType.GreaterOrEqual)
        Dim Criteria2 As CriteriaOperator = New BinaryOperator("BirthDate", New DateTime(1980, 10, 1), BinaryOperatorType.LessOrEqual)
        Dim CriteriaOperator As CriteriaOperator = New GroupOperator(GroupOperatorType.And, Criteria1, Criteria2)
        Dim CriteriaOperator1 As BinaryOperator = New BinaryOperator("StateProvinceName", "California", BinaryOperatorType.Equal)
    End Sub

    ''' <summary>
    ''' Copies the grid's filter, find and auto-filter options into the matching checkboxes so the
    ''' panel opens showing the real state.
    ''' </summary>
    Private Sub InitEditors()
        ceAllowFilter.Checked = GridViewMain.OptionsCustomization.AllowFilter
        ceAutoFilterRow.Checked = GridViewMain.OptionsView.ShowAutoFilterRow
        ceFilterEditor.Checked = GridViewMain.OptionsFilter.AllowFilterEditor
        ceFilterList.Checked = GridViewMain.OptionsFilter.AllowMRUFilterList
        ceAllowFindPanel.Checked = GridViewMain.OptionsFind.AllowFindPanel
        ceColumnFilterList.Checked = GridViewMain.OptionsFilter.AllowColumnMRUFilterList
        InitEnabled()
    End Sub

    ''' <summary>
    ''' Every filter-related checkbox depends on AllowFilter. The find-panel options button also
    ''' needs the find panel itself to be allowed.
    ''' </summary>
    Private Sub InitEnabled()
        ceFilterEditor.Enabled = ceAllowFilter.Checked
        ceFilterList.Enabled = ceAllowFilter.Checked
        ceAutoFilterRow.Enabled = ceAllowFilter.Checked
        ceColumnFilterList.Enabled = ceAllowFilter.Checked
        ceAllowFindPanel.Enabled = ceAllowFilter.Checked
        btnFindPanelOptions.Enabled = ceAllowFilter.Checked And ceAllowFindPanel.Checked
    End Sub

    Private Sub InitData()


    End Sub

    ''' <summary>
    ''' Turning filtering off also hides any open find panel. The dependent options keep their
    ''' values and are only greyed out.
    ''' </summary>
    Private Sub ceAllowFilter_CheckedChanged(sender As Object, e As EventArgs) Handles ceAllowFilter.CheckedChanged
        GridViewMain.OptionsCustomization.AllowFilter = ceAllowFilter.Checked
        If Not GridViewMain.OptionsCustomization.AllowFilter Then GridViewMain.HideFindPanel()
        InitEnabled()
    End Sub

    Private Sub ceFilterEditor_CheckedChanged(sender As Object, e As EventArgs) Handles ceFilterEditor.CheckedChanged
        GridViewMain.OptionsFilter.AllowFilterEditor = ceFilterEditor.Checked
    End Sub

    Private Sub ceFilterList_CheckedChanged(sender As Object, e As EventArgs) Handles ceFilterList.CheckedChanged
        GridViewMain.OptionsFilter.AllowMRUFilterList = ceFilterList.Checked
    End Sub

    Private Sub ceColumnFilterList_CheckedChanged(sender As Object, e As EventArgs) Handles ceColumnFilterList.CheckedChanged
        GridViewMain.OptionsFilter.AllowColumnMRUFilterList = ceColumnFilterList.Checked
    End Sub

    Private Sub ceAutoFilterRow_CheckedChanged(sender As Object, e As EventArgs) Handles ceAutoFilterRow.CheckedChanged
        GridViewMain.OptionsView.ShowAutoFilterRow = ceAutoFilterRow.Checked
    End Sub

    Private Function IsCurrentGroupName(ByVal groupName As String) As Boolean
        Return currentGroupName.Contains(groupName)
    End Function

    ''' <summary>
    ''' Shows or hides the find panel at once, instead of waiting for the user to open it.
    ''' </summary>
    Private Sub ceAllowFindPanel_CheckedChanged(sender As Object, e As EventArgs) Handles ceAllowFindPanel.CheckedChanged
        GridViewMain.OptionsFind.AllowFindPanel = ceAllowFindPanel.Checked
        btnFindPanelOptions.Enabled = GridViewMain.OptionsFind.AllowFindPanel
        If GridViewMain.OptionsFind.AllowFindPanel Then
            GridViewMain.ShowFindPanel()
        Else
            GridViewMain.HideFindPanel()
        End If
    End Sub


    ''' <summary>
    ''' Opens the find-panel options dialog modally, passing it the grid view it configures.
    ''' </summary>
    Private Sub btnFindPanelOptions_Click(sender As Object, e As EventArgs) Handles btnFindPanelOptions.Click
        Dim frm As New FindPanelOptions(GridViewMain)
        frm.ShowDialog()
    End Sub


    ''' <summary>
    ''' Adds the strings in array order. HideTextEditor makes the combo pick-only, so the user
    ''' cannot type a value that is not in the list.
    ''' </summary>
    Private Shared Sub AddComboBoxItems(ByVal cb As RepositoryItemComboBox, ByVal s() As String)
        For i As Integer = 0 To s.Length - 1
            cb.Items.Add(s(i))
        Next i
        cb.TextEditStyle = TextEditStyles.HideTextEditor
    End Sub
    ''' <summary>
    ''' Each call adds one more subscription of the shared handler to the editor's ButtonClick.
    ''' </summary>
    Private Shared Sub CreateOpenFileButtonDialog(ByVal be As RepositoryItemButtonEdit)
        AddHandler be.ButtonClick, AddressOf button_click
    End Sub
    ''' <summary>
    ''' Lets the user pick an executable or any file. On OK the chosen path is written into the
    ''' ButtonEdit that raised the event; on Cancel the text is left as it was.
    ''' </summary>
    Private Shared Sub button_click(ByVal sender As Object, ByVal e As ButtonPressedEventArgs)
        Dim dialog As New OpenFileDialog()
        dialog.Filter = "Executable Files|*.exe;*.com|All Files|*.*"
        If dialog.ShowDialog() = DialogResult.OK Then
            Dim be_Renamed As ButtonEdit = TryCast(sender, ButtonEdit)
            be_Renamed.Text = dialog.FileName
        End If
    End Sub
    ''' <summary>
    ''' Fills the details grid from the first selected row's DataRow but does not open the panel;
    ''' double-clicking does that.
    ''' </summary>
    Private Sub GridViewMain_RowClick(sender As Object, e As RowClickEventArgs) Handles GridViewMain.RowClick
        Dim intRows() = GridViewMain.GetSelectedRows()

        If intRows.Length > 0 Then FillVerticalGrid(GridViewMain.GetDataRow(intRows(0)))
    End Sub
    ''' <summary>
    ''' Clearing bFirstTime lets later form resizes recompute the layout. ResizeControls(True) sizes
    ''' the panel and makes it visible.
    ''' </summary>
    Public Sub ShowDetailsPane()
        If bFirstTime Then bFirstTime = False
        ResizeControls(True)
        DockPanelDetails.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
    End Sub

    Private Sub GridViewMain_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridViewMain.DoubleClick
        ShowDetailsPane()
    End Sub
#End Region

#Region "DETAILS PAGE WORK"
    ''' <summary>
    ''' Rebuilds the details grid in two passes. The first pass creates one repository item per
    ''' EntityList entry, named after its column. The second pass creates an editor row per entry,
    ''' binds it to that item by name, sets its value and puts it under a category.
    ''' BeginUpdate/EndUpdate hold off redrawing until all rows exist. CloseEditor ends any active
    ''' edit before the rows are cleared.
    ''' </summary>
    Public Sub FillVerticalGrid(Optional ByVal Row As DataRow = Nothing)
        VGridControlDetails.BeginUpdate()
        VGridControlDetails.CloseEditor()
        VGridControlDetails.Rows.Clear()
        VGridControlDetails.RepositoryItems.Clear()

        Dim chiCat As CategoryRow = Nothing

        Dim E As DevExpress.XtraEditors.Repository.RepositoryItem = Nothing

        'filling repositoryitems and populating combos, lookups at run time 
        For Each GroupRow As JellyEntityClass In EntityList

            ' A read-only text column uses a normal text editor; it is made read-only later by
            ' disabling its row.
            If GroupRow.ControlType = JellyEntityClass.JellyControlTypes.TextBox Or GroupRow.ControlType = JellyEntityClass.JellyControlTypes.TextBoxReadOnly Then
                E = New RepositoryItemTextEdit

            ElseIf GroupRow.ControlType = JellyEntityClass.JellyControlTypes.MemoExEdit Then
                E = New RepositoryItemMemoExEdit
                CType(E, RepositoryItemMemoExEdit).AutoHeight = True
                CType(E, RepositoryItemMemoExEdit).ShowIcon = False
                CType(E, RepositoryItemMemoExEdit).AcceptsTab = False

            ElseIf GroupRow.ControlType = JellyEntityClass.JellyControlTypes.PickImage Then
                E = New RepositoryItemPictureEdit
                CType(E, RepositoryItemPictureEdit).SizeMode = PictureSizeMode.Stretch
                ' ByteArray store mode makes the cell's value the image's bytes rather than an
                ' Image object.
                CType(E, RepositoryItemPictureEdit).PictureStoreMode = PictureStoreMode.ByteArray

            ElseIf GroupRow.ControlType = JellyEntityClass.JellyControlTypes.Password Then
                E = New RepositoryItemTextEdit
                ' The asterisk only masks what is displayed; the cell value stays the typed text.
                CType(E, RepositoryItemTextEdit).PasswordChar = "*"c

            ElseIf GroupRow.ControlType = JellyEntityClass.JellyControlTypes.ComboBox Then
                E = New RepositoryItemComboBox
                'Add items
                For Each ComboRow As ComboDBInfo In ComboInfoList
                    If ComboRow.PopulateForColumnName = GroupRow.ColumnName Then
                        ' Every matching ComboDBInfo adds items from its table and column, so two
                        ' matches for one column give a combined list.
                        FillDevexRepositoryItemCombox(E, ComboRow.DBTableName, ComboRow.DBColumnName)
                    End If
                Next

            ElseIf GroupRow.ControlType = JellyEntityClass.JellyControlTypes.LookupEdit Then
                E = New RepositoryItemLookUpEdit
                'If the ColumnName is set for Lookup then fill the Lookup items from database
                For Each LookupRow As LookupEditDBInfo In LookupEditInfoList
                    If LookupRow.PopulateForColumnName = GroupRow.ColumnName Then
                        ' The lookup stores ValueMember in the cell and displays DisplayMember.
                        FillDevexRepositoryLookupEdit(E, LookupRow.DBTableName, LookupRow.ValueMember, LookupRow.DisplayMember)
                    End If
                Next

            ElseIf GroupRow.ControlType = JellyEntityClass.JellyControlTypes.DatePicker Then
                E = New RepositoryItemDateEdit

            ElseIf GroupRow.ControlType = JellyEntityClass.JellyControlTypes.Spin Then
                E = New RepositoryItemSpinEdit
                E.Name = GroupRow.ColumnName
                ' IsFloatValue False limits the spin editor to whole numbers.
                CType(E, RepositoryItemSpinEdit).IsFloatValue = False

            ElseIf GroupRow.ControlType = JellyEntityClass.JellyControlTypes.CheckBox Then
                E = New RepositoryItemCheckEdit
            End If

            ' The second loop finds this item by this name, so each column name must be unique
            ' within EntityList.
            E.Name = GroupRow.ColumnName
            VGridControlDetails.RepositoryItems.Add(E)
        Next

        Dim Child As EditorRow
        For Each GroupRow As JellyEntityClass In EntityList
            'fill rows with reporitoy item

            Child = New EditorRow
            Child.Properties.Caption = GroupRow.ColumnDisplayName

            Child.Name = GroupRow.ColumnName
            Child.Properties.RowEdit = VGridControlDetails.RepositoryItems(GroupRow.ColumnName)

            Dim Value As Object = Nothing
            If Row IsNot Nothing Then
                ' An existing record takes its value straight from the DataRow, which may be
                ' DBNull.
                Value = Row(GroupRow.ColumnName)
            ElseIf Row Is Nothing Then
                If GroupRow.ControlType = JellyEntityClass.JellyControlTypes.TextBox Then
                    ' The marker check sits inside the TextBox branch, so defaults of other types,
                    ' such as Now or True, are never compared with "MaxID".
                    If GroupRow.DefaultValue = "MaxID" Then
                        Value = GetMaxID(DBTableName, DBKeyColumnName)
                    Else
                        Value = GroupRow.DefaultValue
                    End If
                Else
                    Value = GroupRow.DefaultValue
                End If

            End If

            'this is issue a token for a patient request, copy MRN from patient table
            If DBTableName = "Tokens" And GroupRow.ColumnName = "MRN" And bCopyMRN = True Then
                Child.Properties.Value = SelectedMRN
                bCopyMRN = False
                SelectedMRN = -1
            Else
                Child.Properties.Value = Value
            End If

            ' The key column is always locked, along with read-only text columns and entries
            ' flagged IsReadonly.
            If GroupRow.ColumnName = DBKeyColumnName Or GroupRow.ControlType = JellyEntityClass.JellyControlTypes.TextBoxReadOnly Or GroupRow.IsReadonly Then
                Child.Enabled = False
            Else
                Child.Enabled = True
            End If

            Child.Appearance.Options.UseTextOptions = True
            Child.Appearance.TextOptions.HAlignment = HorzAlignment.Near

            ' A row goes into chiCat, its own category. When its category already exists, that
            ' category is looked up by name, so entries of one category may be spread through
            ' EntityList.
            If Not VerticalGridRowExists(VGridControlDetails, GroupRow.Category) Then
                chiCat = New CategoryRow(GroupRow.Category)
                chiCat.Name = GroupRow.Category
                VGridControlDetails.Rows.Add(chiCat)
            Else
                chiCat = CType(VGridControlDetails.Rows(GroupRow.Category), CategoryRow)
            End If

            chiCat.ChildRows.Add(Child)
        Next


        VGridControlDetails.EndUpdate()
    End Sub

    ''' <summary>
    ''' Returns False with no message when the details grid is empty. Otherwise it walks each
    ''' category and its editor rows, finds the matching EntityList entry by name, and stops at the
    ''' first failing rule with an error toast. Example: Age uses IsNumericGreatherThanZero, so any
    ''' value that check rejects stops the save with the "greather than Zero" toast.
    ''' </summary>
    Public Function ValidateControls() As Boolean
        If VGridControlDetails.Rows.Count() = 0 Then Return False

        ' Casting each top-level row to CategoryRow works because FillVerticalGrid adds only
        ' category rows at the top level.
        For Each CatRow As CategoryRow In VGridControlDetails.Rows
            For Each EditorRow As EditorRow In CatRow.ChildRows
                For Each GroupRow As JellyEntityClass In EntityList
                    If EditorRow.Name = GroupRow.ColumnName Then
                        'validate not empty
                        If GroupRow.ValidationRule = JellyEntityClass.JellyValidationRules.NotEmpty Then
                            'special case for datepicker as its value is Nothing when empty
                            If GroupRow.ControlType = JellyEntityClass.JellyControlTypes.DatePicker Then
                                If EditorRow.Properties.Value Is Nothing Then
                                    ShowMessageToast("The [" & GroupRow.ColumnDisplayName & "] can't be empty.", ToastPosition.CurrentMousePosition, ToastIcon.ErrorIcon)
                                    Return False

                                End If
                            ElseIf EditorRow.Properties.Value Is Nothing OrElse EditorRow.Properties.Value.ToString = String.Empty Then
                                ShowMessageToast("The [" & GroupRow.ColumnDisplayName & "] can't be empty.", ToastPosition.CurrentMousePosition, ToastIcon.ErrorIcon)
                                Return False
                            End If

                            'validate numeric
                        ElseIf GroupRow.ValidationRule = JellyEntityClass.JellyValidationRules.IsNumeric And Not IsNumeric(EditorRow.Properties.Value) Then
                            ShowMessageToast("The [" & GroupRow.ColumnDisplayName & "] should be a numeric value.", ToastPosition.CurrentMousePosition, ToastIcon.ErrorIcon)
                            Return False

                            'validate numeric greather than zero
                        ElseIf GroupRow.ValidationRule = JellyEntityClass.JellyValidationRules.IsNumericGreatherThanZero And Not IsNumericGreaterThanZero(EditorRow.Properties.Value) Then
                            ShowMessageToast("The [" & GroupRow.ColumnDisplayName & "] should be a numeric value greather than Zero.", ToastPosition.CurrentMousePosition, ToastIcon.ErrorIcon)
                            Return False
                        End If
                    End If
                Next
            Next
        Next


        Return True
    End Function

    ''' <summary>
    ''' Applies the same rules as ValidateControls, but only to the value being committed in the
    ''' focused row. Setting e.Valid to False keeps the editor open with ErrorText, instead of
    ''' showing a toast. ValidateControls is still needed for fields that were never edited.
    ''' </summary>
    Private Sub VGridControlDetails_ValidatingEditor(sender As Object, e As BaseContainerValidateEditorEventArgs) Handles VGridControlDetails.ValidatingEditor
        For Each GroupRow As JellyEntityClass In EntityList
            If VGridControlDetails.FocusedRow.Name = GroupRow.ColumnName Then
                'validate not empty
                If GroupRow.ValidationRule = JellyEntityClass.JellyValidationRules.NotEmpty Then
                    'special case for datepicker as its value is Nothing when empty
                    If GroupRow.ControlType = JellyEntityClass.JellyControlTypes.DatePicker Then
                        If e.Value Is Nothing Then
                            e.Valid = False
                            e.ErrorText = "The [" & GroupRow.ColumnDisplayName & "] can't be empty."
                        End If
                    ElseIf e.Value Is Nothing OrElse e.Value.ToString = String.Empty Then
                        e.Valid = False
                        e.ErrorText = "The [" & GroupRow.ColumnDisplayName & "] can't be empty."
                    End If

                    'validate numeric
                ElseIf GroupRow.ValidationRule = JellyEntityClass.JellyValidationRules.IsNumeric And Not IsNumeric(e.Value) Then
                    e.Valid = False
                    e.ErrorText = "The [" & GroupRow.ColumnDisplayName & "] should be a numeric value."

                    'validate numeric greather than zero
                ElseIf GroupRow.ValidationRule = JellyEntityClass.JellyValidationRules.IsNumericGreatherThanZero And Not IsNumericGreaterThanZero(e.Value) Then
                    e.Valid = False
                    e.ErrorText = "The [" & GroupRow.ColumnDisplayName & "] should be a numeric value greather than Zero."
                End If
            End If
        Next
    End Sub
#End Region

#Region "SCREEN LAYOUT"
    ''' <summary>
    ''' The panel gets a quarter of its own width plus the grid's width, with an auto-hidden panel
    ''' counted as 12. Example: grid 900 and panel 300 visible gives 1200/4 = 300; grid 900 with the
    ''' panel auto-hidden gives 912/4 = 228. bResizing is set meanwhile so the form's Resize handler
    ''' skips the events this causes.
    ''' </summary>
    Public Sub ResizeControls(ByVal bShowPanel As Boolean)
        bResizing = True
        ' IIf evaluates both branches, so DockPanelDetails.Width is read even when the 12 is
        ' chosen.
        Dim CurrentWidth As Double = IIf(DockPanelDetails.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide, 12, DockPanelDetails.Width) + PanelControlGrid.Width
        DockPanelDetails.Visibility = IIf(bShowPanel, DevExpress.XtraBars.Docking.DockVisibility.Visible, DevExpress.XtraBars.Docking.DockVisibility.AutoHide)
        DockPanelDetails.Width = CInt(CurrentWidth * 1 / 4)

        ' The header column gets half the panel width and the value column half minus 15. A 300
        ' wide panel gives 150 and 135; fractional halves are rounded when stored as Integer.
        VGridControlDetails.RowHeaderWidth = DockPanelDetails.Width / 2
        VGridControlDetails.RecordWidth = DockPanelDetails.Width / 2 - 15

        bResizing = False
    End Sub

    ''' <summary>
    ''' Relayouts only after the details pane has been shown once and not during ResizeControls, and
    ''' keeps the panel's current visibility.
    ''' </summary>
    Private Sub XtraForm2_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If (Not bResizing And Not bFirstTime) Then
            If DockPanelDetails.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible Then
                ResizeControls(True)
            Else
                ResizeControls(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Re-splits the vertical grid whenever the panel itself changes width, for example when the
    ''' user drags its edge.
    ''' </summary>
    Private Sub DockPanelDetails_Resize(sender As Object, e As EventArgs) Handles DockPanelDetails.Resize
        VGridControlDetails.RowHeaderWidth = DockPanelDetails.Width / 2
        VGridControlDetails.RecordWidth = DockPanelDetails.Width / 2 - 15
    End Sub

    Private Sub PanelControlGrid_Resize(sender As Object, e As EventArgs) Handles PanelControlGrid.Resize

    End Sub
#End Region

#Region "TOAST NOTIFICATIONS"
    Public Enum ToastPosition
        CurrentMousePosition
        ScreenCenter
    End Enum
    Public Enum ToastIcon
        Information
        ErrorIcon
    End Enum
    ''' <summary>
    ''' Uses a smaller font and the small image list. The hint appears 50 pixels below the cursor,
    ''' or at the point with half the form's width and height.
    ''' </summary>
    Public Sub ShowValidationToast(ByVal Message As String, ByVal Postion As ToastPosition)
        toolTipStyleController.Appearance.Font = New Font("Tahoma", 8.25)
        toolTipStyleController.ImageList = ImageCollectionSmall
        toolTipStyleController.ImageIndex = 6

        If Postion = ToastPosition.CurrentMousePosition Then
            toolTipStyleController.ShowHint(Message, New Point(Cursor.Position.X, Cursor.Position.Y + 50))
        ElseIf Postion = ToastPosition.ScreenCenter Then
            toolTipStyleController.ShowHint(Message, New Point(CInt(Width / 2), CInt(Height / 2)))
        End If
    End Sub

    ''' <summary>
    ''' Same placement as ShowValidationToast, but with a 12 point font and the large image list.
    ''' The image index depends on Type, and Information is the default.
    ''' </summary>
    Public Sub ShowMessageToast(ByVal Message As String, ByVal Postion As ToastPosition, Optional ByVal Type As ToastIcon = ToastIcon.Information)
        toolTipStyleController.Appearance.Font = New Font("Tahoma", 12)
        toolTipStyleController.ImageList = ImageCollectionLarge

        If Type = ToastIcon.ErrorIcon Then
            toolTipStyleController.ImageIndex = 6
        Else
            toolTipStyleController.ImageIndex = 8
        End If


        If Postion = ToastPosition.CurrentMousePosition Then
            toolTipStyleController.ShowHint(Message, New Point(Cursor.Position.X, Cursor.Position.Y + 50))
        ElseIf Postion = ToastPosition.ScreenCenter Then
            toolTipStyleController.ShowHint(Message, New Point(CInt(Width / 2), CInt(Height / 2)))
        End If

    End Sub

    ''' <summary>
    ''' Sets a tooltip on the form itself: a SuperToolTip with title, text, separator and footer
    ''' when the controller is in SuperTip mode, otherwise a plain tooltip with title and hand icon.
    ''' </summary>
    Private Sub SetStyleTooltip(ByVal Title As String, ByVal Text As String)
        Dim allowHtmlText As Integer
        If toolTipStyleController.AllowHtmlText Then
            allowHtmlText = 1
        Else
            allowHtmlText = 0
        End If
        If toolTipStyleController.ToolTipType = ToolTipType.SuperTip Then
            Dim superTip As New SuperToolTip()
            Dim superToolTipItem As New ToolTipItem()
            superToolTipItem.Text = "Text"
            superTip.Items.AddTitle("Title")
            superTip.Items.Add(superToolTipItem)
            superTip.Items.AddSeparator()
            superTip.Items.AddTitle("Footer")
            toolTipStyleController.SetSuperTip(Me, superTip)
        Else
            toolTipStyleController.SetToolTip(Me, "Text")
            toolTipStyleController.SetTitle(Me, "Title")
            toolTipStyleController.SetToolTipIconType(Me, ToolTipIconType.Hand)
        End If
    End Sub


    ''' <summary>
    ''' Starts from the controller's own show arguments, then sets text and title, turns off the
    ''' beak and forces SuperTip style. The arguments are returned without being shown.
    ''' </summary>
    Public Function CreateShowArgs(ByVal Title As String, ByVal Text As String) As ToolTipControllerShowEventArgs
        Dim args As ToolTipControllerShowEventArgs = toolTipStyleController.CreateShowArgs()
        args.ToolTip = Text
        args.Title = Title
        args.ShowBeak = False
        args.ToolTipType = ToolTipType.SuperTip
        Return args
    End Function

#End Region


    ''' <summary>
    ''' On a Tokens form, choosing a doctor fills TokenNumber and DoctorFee from helper lookups
    ''' keyed by the new DoctorID, so both rows must exist in the Tokens definition.
    ''' </summary>
    Private Sub VGridControlDetails_CellValueChanged(sender As Object, e As DevExpress.XtraVerticalGrid.Events.CellValueChangedEventArgs) Handles VGridControlDetails.CellValueChanged
        If DBTableName = "Tokens" And e.Row.Name = "DoctorID" Then
            VGridControlDetails.Rows("TokenNumber").Properties.Value = GetNextToken(e.Row.Properties.Value)
            VGridControlDetails.Rows("DoctorFee").Properties.Value = GetDoctorFee(e.Row.Properties.Value)
        End If
    End Sub

End Class
