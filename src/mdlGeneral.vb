Imports System
Imports System.IO
Imports System.Reflection
Imports System.Security
Imports System.Security.Cryptography
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraVerticalGrid.Rows
Imports Microsoft.SqlServer.Server
Imports System.Drawing
Imports DevExpress.Utils

''' <summary>
''' Holds shared session and configuration state for a sales, pharmacy and clinic application, plus
''' the helpers that read and write it. Public fields such as LoginedRole, BusinessType and
''' ConnectionString are set by methods here, such as VerifyLogin and ApplyBusinessCategory, and
''' read by other methods. Most data helpers open their own DBConn, run one SQL statement built by
''' string concatenation, show any exception in a message box and close the connection in Finally.
''' The entry-form helpers work as a chain: FillVerticalGrid lays out category rows holding editor
''' rows, GetVerticalGridColumnValue reads values back through that layout, and
''' SaveVerticalGridRecord turns the same layout into an INSERT or an UPDATE chosen by RowExists.
''' The date, rent, pack-quantity and list-view helpers only compute values or adjust controls and
''' never touch the database.
''' </summary>
Module mdlGeneral
    Public Const SEPARATOR As String = ""                                'Used to separate code from name
    Public Const CURRENCY_SYMBOL As String = ""                     'Used to denote money in real language
    Public Enum BusinessTypes                                         'Predefined types of business supported by the software
        Pharmacy
        GeneralRetail
    End Enum
    Public Enum DatabaseModes
        SQLCompact
        SQLServer
    End Enum
    ''' <summary>
    ''' Number of digits in a code; GetCodeformat turns it into that many zeros, so 4 gives "0000".
    ''' </summary>
    Public Const CODE_LENGTH As Integer = 4
    Public UserName As String = ""
    Public UserShortName As String = ""
    Public securityGroupID As Long = -1
    Public TrialExpiryMsg As String = "There is temporary problem. Plz call 04-5550100/5550101,Mob: 050-5550102/5550103 for further assistance."
    Public FinalWithRenewalExpiryMsg As String = "Plz Renew the License. Call 04-5550100/5550101,Mob: 050-5550102/5550103."
    Public NotAuthorizedMsg As String = "You are not authorized to use this application. Please visit www.vendor.example for further assistance."
    Public key As String = "YOUR_LICENSE_KEY"
    ''' <summary>
    ''' The cursor files are read from the Cursors folder under GetApplicationPath when the module's
    ''' fields are first initialized. If any of the three files is missing, the Cursor constructor
    ''' throws, the module's type initializer fails, and every member of this module then throws on
    ''' use.
    ''' </summary>
    Public LoadingCursor As New System.Windows.Forms.Cursor(GetApplicationPath() & "\Cursors\LoadingCursor.cur")      'Loading Cursor
    Public SavingCursor As New System.Windows.Forms.Cursor(GetApplicationPath() & "\Cursors\SavingCursor.cur")              'Saving Cursor
    Public DeletingCursor As New System.Windows.Forms.Cursor(GetApplicationPath() & "\Cursors\DeletingCursor.cur")        'Deleting Cursor
    ''' <summary>
    ''' The compact database file sits in the current user's roaming application-data folder, so
    ''' each Windows user gets a separate file. ConnectionString below is built from this path once,
    ''' at initialization, and is not rebuilt if this field is changed later.
    ''' </summary>
    Public CompactDatabasePath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Melderex\Melderex.sdf"
    Public ConnectionString As String = "Data Source=" & CompactDatabasePath
    Public SelectedFindItemCode As String = String.Empty
    Public SelectedFindItemName As String = String.Empty
    Public LowStockThreshold As Integer = Integer.MaxValue
    ''' <summary>
    ''' Stays at this default until ApplyBusinessCategory reads the stored option, and that method
    ''' leaves it unchanged if its query throws.
    ''' </summary>
    Public BusinessType As BusinessTypes = BusinessTypes.Pharmacy
    Public DatabaseMode As DatabaseModes = DatabaseModes.SQLCompact
    Public TrialTransactionsCount As Integer = 30
    Public VersionInfo As String = "Version: 1.0"

    ''' <summary>
    ''' Declared as String but initialised with the Integer -1, which converts to the text "-1".
    ''' </summary>
    Public SelectedMRN As String = -1
    Public bCopyMRN As Boolean = False
    ''' <summary>
    ''' Reads the BusinessCategory option. Any stored value other than exactly "General Store"
    ''' selects Pharmacy, while a missing value or "General Store" selects GeneralRetail. An absent
    ''' option row therefore lands on GeneralRetail, even though the field starts as Pharmacy.
    ''' </summary>
    Public Sub ApplyBusinessCategory()
        Dim DBConn As New DBConn
        Dim Query As String = ""

        Try
            DBConn.Open()
            Query = "Select Value From Options Where Name='BusinessCategory' "
            Dim value As Object = DBConn.ExecuteScalar(Query)
            If Not value Is Nothing AndAlso value.ToString <> "General Store" Then
                BusinessType = BusinessTypes.Pharmacy
            Else
                BusinessType = BusinessTypes.GeneralRetail
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Close runs on every path, including after Open throws; the other database helpers in
            ' this module follow the same pattern.
            DBConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when the LoginScreen option exists and is not "0". A missing row, a stored
    ''' "0" or a query failure all give False; on failure the function falls through to Boolean's
    ''' default.
    ''' </summary>
    Public Function IsLoginScreenEnabled() As Boolean
        Dim DBConn As New DBConn
        Dim Query As String = ""

        Try
            DBConn.Open()
            Query = "Select Value From Options Where Name='LoginScreen' "
            Dim value As Object = DBConn.ExecuteScalar(Query)
            If Not value Is Nothing AndAlso value.ToString <> "0" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Function
    ''' <summary>
    ''' The default here is the opposite of IsLoginScreenEnabled's: a missing TutorialShow row
    ''' counts as shown, and only a stored value other than "1" hides the tutorial. An exception
    ''' ends with the Boolean default, False.
    ''' </summary>
    Public Function IsTutorialShow() As Boolean
        Dim DBConn As New DBConn
        Dim Query As String = ""

        Try
            DBConn.Open()
            Query = "Select Value From Options Where Name='TutorialShow' "
            Dim value As Object = DBConn.ExecuteScalar(Query)
            If Not value Is Nothing AndAlso value.ToString <> "1" Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Follows the same rule as IsTutorialShow for the AlertsShow option: missing or "1" gives
    ''' True, any other value gives False, and an exception also gives False.
    ''' </summary>
    Public Function IsAlertsShow() As Boolean
        Dim DBConn As New DBConn
        Dim Query As String = ""

        Try
            DBConn.Open()
            Query = "Select Value From Options Where Name='AlertsShow' "
            Dim value As Object = DBConn.ExecuteScalar(Query)
            If Not value Is Nothing AndAlso value.ToString <> "1" Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Function
    ''' <summary>
    ''' UNION ALL keeps every row of both tables, so the count is purchase bills plus sales; 3 bills
    ''' and 5 sales give 8. The Object result is converted implicitly to Integer, and a failure
    ''' shows the message and returns 0.
    ''' </summary>
    Public Function GetTransactionsCount() As Integer
        Dim DBConn As New DBConn
        Dim Query As String = ""

        Try
            DBConn.Open()
            Query = "Select Count(*) From (select POID from PurchaseBill union all Select SaleID From Sales) T "
            Dim value As Object = DBConn.ExecuteScalar(Query)
            If value Is Nothing Then
                Return 0
            Else
                Return value
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Scans the Windows System event log for any entry written after the last second of the given
    ''' day. The first such entry makes it return True at once; otherwise every entry is read and it
    ''' returns False. For a threshold of 10 March 14:00 the cut-off is 10 March 23:59:59, so an
    ''' entry at 11 March 00:00:05 returns True. Exceptions from opening or reading the log are not
    ''' caught here and reach the caller.
    ''' </summary>
    Public Function DetectClockManipulation(thresholdTime As DateTime) As Boolean
        ' Despite its name this moment is 23:59:59 on the threshold's date, so later entries on
        ' that same day never count.
        Dim startOfThresholdDay As New DateTime(thresholdTime.Year, thresholdTime.Month, thresholdTime.Day, 23, 59, 59)
        Dim myEventLog As New System.Diagnostics.EventLog("system")
        For Each entry As System.Diagnostics.EventLogEntry In myEventLog.Entries
            If entry.TimeWritten > startOfThresholdDay Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Reads DbConnection.txt from the application folder and splits it on colons, dropping empty
    ''' pieces. The first four pieces replace the "{0}" to "{3}" placeholders in ConnectionString;
    ''' for the text "srv:db:usr:pw" the pieces are srv, db, usr and pw. A value that itself
    ''' contains a colon splits into extra pieces and shifts the later ones. Fewer than four pieces
    ''' throws an index error that is not caught here.
    ''' </summary>
    Public Sub BuildConnectionString()
        If Not System.IO.File.Exists(GetApplicationPath() & "\DbConnection.txt") Then
            MsgBox("DbConnection.txt doesn't exist so connection to the Database could not be made.")
            ' Application.Exit only asks the message loops to close and then returns, so it is
            ' Exit Sub that stops the missing file from being read.
            Windows.Forms.Application.Exit()
            Exit Sub
        End If
        Dim CharArr() As Char = {":"}
        Dim results As String() = System.IO.File.ReadAllText(GetApplicationPath() & "\DbConnection.txt").Split(CharArr, StringSplitOptions.RemoveEmptyEntries)
        ConnectionString = ConnectionString.Replace("{0}", results(0)).Replace("{1}", results(1)).Replace("{2}", results(2)).Replace("{3}", results(3))
    End Sub
    ''' <summary>
    ''' Reformats the text with "N2", which adds group separators and two decimals in the current
    ''' culture, so 1234.5 shows as 1,234.50 in an English culture. Text that CDbl cannot parse is
    ''' left as it was, because the exception is swallowed.
    ''' </summary>
    Public Sub RoundTextBox(ByRef tBox As Windows.Forms.TextBox)
        Try
            tBox.Text = CDbl(tBox.Text).ToString("N2")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The properties are set before ShowDialog so they are in place when the modal form opens; the
    ''' call blocks until the user closes the form.
    ''' </summary>
    Public Sub ShowMessageForm(ByVal Message As String, ByVal Title As String)
        Dim Msg As New MessageForm
        Msg.Message = Message
        Msg.Title = Title
        Msg.ShowDialog()
    End Sub
    ''' <summary>
    ''' Works like ShowMessageForm, except that Key is also handed to the TrialMessage form before
    ''' it opens modally.
    ''' </summary>
    Public Sub ShowTrialMessageForm(ByVal Message As String, ByVal Title As String, Key As String)
        Dim Msg As New TrialMessage
        Msg.Message = Message
        Msg.Title = Title
        Msg.Key = Key
        Msg.ShowDialog()
    End Sub
    ''' <summary>
    ''' Counts ExpiryManager rows that still hold stock and whose ExpiryDate falls before now plus
    ''' the ExpiryDays option, in days. With "30" stored, a batch with stock 5 that expires in 20
    ''' days is counted, and one that expires in 40 days is not. The option text is pasted into the
    ''' SQL, so a missing option leaves "getdate()+)" in the query; the query then fails, the
    ''' message shows and the function returns 0.
    ''' </summary>
    Public Function CheckForExpiry() As Long
        Dim ds As New DSRevenue
        Dim dbCon As New DBConn
        Dim sQuery As String = ""
        Try
            dbCon.Open()
            Dim ExpiryDays As String = dbCon.ExecuteScalar("Select Value From Options Where Name='ExpiryDays'")
            sQuery &= "select Count(*) from ExpiryManager Where ExpiryDate < (getdate()+" & ExpiryDays & ") and stock > 0 "
            Return (dbCon.ExecuteScalar(sQuery))
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dbCon.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns the Name of another product that already uses this barcode; products whose Code
    ''' equals ProductCode are excluded, so an edited product can keep its own barcode. After a
    ''' failure the result is Nothing.
    ''' </summary>
    Public Function BarcodeExists(ByVal Barcode As String, ByVal ProductCode As String) As String
        Dim DBConn As New DBConn
        Dim Value As Object
        Try
            DBConn.Open()
            ' Single quotes are doubled so that values such as AB'12 stay inside the SQL string
            ' literals.
            Value = DBConn.ExecuteScalar("Select Name From ProductsManager Where Barcode='" & Replace(Barcode, "'", "''") & "' And Code <> '" & Replace(ProductCode, "'", "''") & "'")
            Return (CType(Value, String))
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Function
    ''' <summary>
    ''' All text is selected before focusing, so the next keystroke replaces the whole value.
    ''' </summary>
    Public Sub SetFocusWithTextSelected(ByRef txtBox As System.Windows.Forms.TextBox)
        txtBox.Select(0, txtBox.Text.Length)
        txtBox.Focus()
    End Sub
    ''' <summary>
    ''' UpdatePatientHistory records this ID as the author of history changes; it is 1 unless other
    ''' code assigns it.
    ''' </summary>
    Public LoginedStaffID As Integer = 1
    Public LoginedUserName As String = String.Empty
    Public LoginedName As String = String.Empty
    ''' <summary>
    ''' VerifyLogin overwrites this on every successful login; before that, the session counts as
    ''' Administrator.
    ''' </summary>
    Public LoginedRole As LoginRoles = LoginRoles.Administrator
    ''' <summary>
    ''' SaveVerticalGridRecord refuses a new staff login once GetLoginsCount reaches this number.
    ''' </summary>
    Public AllowedNumberOfLogins As Integer = 4 'Change to 1 for demo
    Public Enum LoginRoles
        SalesMan
        Administrator
    End Enum
    Public ExpireAfterDays As Integer = 15 'change to 1Day for demo
    ' Change version here
    Public version As Versions = Versions.Trial
    Public Enum Versions
        Trial
        Final
        FinalWithRenewal
    End Enum


    ''' <summary>
    ''' The form EmployeeManager stores a password in: "salt:hash", both Base64, the hash PBKDF2 of the
    ''' password with an 8-byte salt (41 characters). Without a salt a new random one is taken.
    ''' </summary>
    Public Function HashPassword(ByVal Password As String, Optional ByVal Salt As Byte() = Nothing) As String
        ' An 8-byte salt is taken from the cryptographic random generator only when the caller
        ' passes none. VerifyLogin passes the stored salt instead, so the same password reproduces
        ' the same hash.
        If Salt Is Nothing Then
            Salt = New Byte(7) {}
            Using Rng As New System.Security.Cryptography.RNGCryptoServiceProvider
                Rng.GetBytes(Salt)
            End Using
        End If
        ' Uses PBKDF2 with 10000 iterations. The 20 derived bytes encode to 28 Base64 characters
        ' and the 8-byte salt to 12, so with the colon the result has 41 characters and the colon
        ' at index 12, which is exactly the shape VerifyLogin tests for.
        Using Kdf As New System.Security.Cryptography.Rfc2898DeriveBytes(Password, Salt, 10000)
            Return Convert.ToBase64String(Salt) & ":" & Convert.ToBase64String(Kdf.GetBytes(20))
        End Using
    End Function

    ''' <summary>
    ''' Looks up the active EmployeeManager row for the login and compares its stored password with
    ''' the one typed; when the stored value has the hashed shape, the typed password is hashed
    ''' first. On a match it reads Role, sets LoginedRole and returns True. An unknown or inactive
    ''' login, a blank stored password or a mismatch returns False. The function declares no type,
    ''' so its result is an Object holding a Boolean.
    ''' </summary>
    Public Function VerifyLogin(ByVal UserName As String, ByVal Password As String)
        Dim LoginVerified As Boolean
        Dim ds As New DataSet
        Dim DBConn As New DBConn
        Dim Query As String = ""
        Try
            DBConn.Open()

            Query = "Select Password From EmployeeManager Where Login='" & Replace(UserName, "'", "''") & "' And IsActive=1 "
            Dim DBPassword As Object = DBConn.ExecuteScalar(Query)
            If DBPassword IsNot Nothing AndAlso DBPassword.ToString.Trim <> "" Then
                ' A row saved before passwords were hashed still holds the password itself.
                If DBPassword.ToString.Length = 41 AndAlso DBPassword.ToString.Chars(12) = ":"c Then Password = HashPassword(Password, Convert.FromBase64String(DBPassword.ToString.Substring(0, 12)))
                If Password = DBPassword Then

                    Query = "Select Role From EmployeeManager Where Login='" & Replace(UserName, "'", "''") & "' And IsActive=1 "
                    Dim DBJobTitle As Object = DBConn.ExecuteScalar(Query)
                    
                    ' Only a Role of "admin", in any letter case, grants Administrator; any other
                    ' text becomes SalesMan.
                    If DBJobTitle.ToString.ToLower() = "admin" Then
                        LoginedRole = LoginRoles.Administrator
                    Else
                        LoginedRole = LoginRoles.SalesMan
                    End If

                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Shows a hint through a new ToolTipController that hides after 2000 ms. It uses the exit
    ''' image for ErrorIcon and the info image for every other icon type. CurrentMousePosition
    ''' places the hint 50 pixels below the pointer, and ScreenCenter places it at half the form's
    ''' width and height; any other position value shows nothing.
    ''' </summary>
    Public Sub ShowMessageToast(ByRef frm As Form, ByVal Message As String, ByVal Postion As JellyEntityFormSimple.ToastPosition, Optional ByVal Type As JellyEntityFormSimple.ToastIcon = JellyEntityFormSimple.ToastIcon.Information)
        Dim ToolTipC As New ToolTipController
        ToolTipC.AutoPopDelay = 2000
        Dim ImageCol As New ImageCollection
        ImageCol.AddImage(My.Resources.Ribbon_Exit_32x32)
        ImageCol.AddImage(My.Resources.Ribbon_Info_32x32)

        ToolTipC.Appearance.Font = New Font("Tahoma", 12)
        ToolTipC.ImageList = ImageCol
        If Type = JellyEntityFormSimple.ToastIcon.ErrorIcon Then
            ToolTipC.ImageIndex = 0
        Else
            ToolTipC.ImageIndex = 1
        End If
        If Postion = JellyEntityFormSimple.ToastPosition.CurrentMousePosition Then
            ToolTipC.ShowHint(Message, New Point(Cursor.Position.X, Cursor.Position.Y + 50))
        ElseIf Postion = JellyEntityFormSimple.ToastPosition.ScreenCenter Then
            ' Dividing the Integer sizes with / gives Doubles, which are rounded when the Point is
            ' built; an 801-pixel width gives 400.5, which rounds to even, 400.
            ToolTipC.ShowHint(Message, New Point((frm.Width / 2), (frm.Height / 2)))
        End If

    End Sub
    ''' <summary>
    ''' Fills a grid from a table name. Tokens and Patients use fixed queries, any other table
    ''' returns all its columns, and all three keep only IsActive=1 rows. Each entity in EntityList
    ''' must name a column the query returned; the entity's visibility and left alignment are
    ''' applied to that column. DateTime columns get a day-month-year time format, and then columns
    ''' are fitted to their content. Any failure shows the message and leaves whatever was bound up
    ''' to that point.
    ''' </summary>
    Public Sub FillDevexGrid(ByRef Grid As GridControl, ByRef GridView As GridView, ByVal DBTableName As String, ByRef EntityList As List(Of JellyEntityClass))
        Dim ds As New DataSet
        Dim DBConn As New DBConn
        Dim Query As String = ""
        Try
            DBConn.Open()

            If DBTableName = "Tokens" Then
                ' Staff is joined twice, once as the doctor and once as Staff2 for the user who
                ' last updated the token, and Patients supplies the name for each MRN. The inner
                ' joins drop any token whose doctor, updater or patient row is missing.
                Query = "select VisitID, Patients.MRN, Patients.Name Patient, DoctorID, Staff.Name Doctor, TokenNumber, DoctorFee, TokenTimeStamp, CheckupTimeStamp, VisitType, Status, UpdatedBy, Staff2.Name [Updated By], Tokens.IsActive from tokens Inner Join Staff on tokens.doctorid=staff.staffid Inner Join Staff Staff2 on tokens.updatedby=staff2.staffid inner join Patients on Patients.MRN=tokens.MRN Where Tokens.IsActive=1 Order By VisitID"
            ElseIf DBTableName = "Patients" Then
                Query = "Select MRN, Name, CNIC, Phone, Age, AgeUnit, Sex, City, Address, IsActive From  " & DBTableName & "  Where IsActive=1 "
            Else
                Query = "Select * From  " & DBTableName & " Where IsActive=1 "
            End If
            
            DBConn.FillDataSet(ds, "Data", Query)

            Grid.DataSource = ds.Tables("Data")
            ' ForceInitialize makes the view create its columns from the new source now, so the
            ' lookups by column name below find them.
            Grid.ForceInitialize()

            For Each Entity As JellyEntityClass In EntityList
                ' Show makes the column visible; every other visibility value hides it.
                GridView.Columns(Entity.ColumnName).Visible = IIf(Entity.Visble = JellyEntityClass.JellyFieldVisibility.Show, True, False)
                GridView.Columns(Entity.ColumnName).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
            Next

            For Each col As DevExpress.XtraGrid.Columns.GridColumn In GridView.Columns
                ' Type.GetType with the full name returns the DateTime type, so only columns
                ' holding DateTime values are matched.
                If col.ColumnType = Type.GetType("System.DateTime") Then
                    col.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                    col.DisplayFormat.FormatString = "dd-MMM-yyyy  HH:mm:ss"
                End If
            Next

            GridView.BestFitColumns()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Adds the Boolean "Select Row" column with a default of False and moves it to position 0, so
    ''' it appears first. The row-check helpers below find this column by that exact name.
    ''' </summary>
    Public Sub AddCheckBoxBooleanColumn(ByRef DT As DataTable)
        Dim column As New DataColumn("Select Row", GetType(System.Boolean))
        column.DefaultValue = False
        DT.Columns.Add(column)
        column.SetOrdinal(0)
    End Sub
    ''' <summary>
    ''' Makes the check column behave like a radio button: the row at index gets True and every
    ''' other row gets False. An index outside 0 to RowCount-1, such as -1, therefore clears every
    ''' check.
    ''' </summary>
    Public Sub CheckUnCheckRows(ByRef GridView As GridView, ByVal index As Integer)
        For i As Integer = 0 To GridView.RowCount - 1
            If i = index Then
                GridView.SetRowCellValue(i, "Select Row", True)
            Else
                GridView.SetRowCellValue(i, "Select Row", False)
            End If
        Next
    End Sub
    Public Sub ClearCheckSelection(ByRef GridView As GridView)
        For i As Integer = 0 To GridView.RowCount - 1
            GridView.SetRowCellValue(i, "Select Row", False)
        Next
    End Sub
    ''' <summary>
    ''' Returns the first checked row in view order, or -1 when none is checked; when several rows
    ''' are checked, only the lowest index is reported.
    ''' </summary>
    Public Function GetCheckedRowIndex(ByRef GridView As GridView) As Integer
        For i As Integer = 0 To GridView.RowCount - 1
            If GridView.GetRowCellValue(i, "Select Row") = True Then
                Return i
            End If
        Next
        Return -1
    End Function
    ''' <summary>
    ''' A call with three arguments picks this overload rather than the table-name one, which needs
    ''' an entity list. This overload can add the "Select Row" column before binding and hands the
    ''' DataSet back through DS. It turns on multi-row selection and the footer, and gives each
    ''' Decimal column a footer sum and a group sum.
    ''' </summary>
    Public Sub FillDevexGrid(ByRef Grid As GridControl, ByRef GridView As GridView, ByVal Query As String, Optional AddCheckBoxColumn As Boolean = False, Optional ByRef DS As DataSet = Nothing)
        Dim dsData As New DataSet
        Dim DBConn As New DBConn
        
        Try
            DBConn.Open()
            DBConn.FillDataSet(dsData, "Data", Query)
            If AddCheckBoxColumn Then AddCheckBoxBooleanColumn(dsData.Tables("Data"))
            ' DS is ByRef, so the caller receives the same DataSet the grid is bound to, and
            ' changes made through either one are seen by the other.
            Grid.DataSource = dsData.Tables("Data") : DS = dsData
            Grid.ForceInitialize()
            GridView.OptionsSelection.MultiSelect = True
            GridView.OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
            GridView.OptionsSelection.EnableAppearanceFocusedCell = False
            GridView.FocusRectStyle = DrawFocusRectStyle.CellFocus
            GridView.ClearSelection()
            GridView.OptionsView.ShowFooter = True

           
            For Each col As DevExpress.XtraGrid.Columns.GridColumn In GridView.Columns
                If col.ColumnType = Type.GetType("System.DateTime") Then
                    col.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                    col.DisplayFormat.FormatString = "dd-MMM-yyyy  HH:mm:ss"
                ElseIf col.ColumnType = Type.GetType("System.Decimal") Then
                    ' Summaries are added only when the column has none yet, so refilling the same
                    ' view does not stack duplicate footer and group sums.
                    If col.Summary.ActiveCount = 0 Then
                        col.Summary.Add(DevExpress.Data.SummaryItemType.Sum, col.FieldName, "Sum = {0}")
                        Dim gridGroupSummaryItem = New GridGroupSummaryItem
                        gridGroupSummaryItem.FieldName = col.FieldName
                        gridGroupSummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                        gridGroupSummaryItem.DisplayFormat = "  (Sum = {0})"
                        GridView.GroupSummary.Add(gridGroupSummaryItem)
                    End If
                End If
            Next

            GridView.BestFitColumns()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Splits the control width evenly between the header and the value. An odd width such as 301
    ''' gives 150.5 for each, which rounds to even, 150, when stored as an Integer.
    ''' </summary>
    Public Sub ResizeVerticalGrid(ByRef Grid As VGridControl)
        Grid.RowHeaderWidth = Grid.Width / 2
        Grid.RecordWidth = Grid.Width / 2
    End Sub
    ''' <summary>
    ''' Binds a query result to a vertical grid and sets editability from IsEditable, which is
    ''' read-only by default. It formats DateTime rows, centres every row's text and then fits the
    ''' widths.
    ''' </summary>
    Public Sub FillVerticalGrid(ByRef Grid As VGridControl, ByVal Query As String, Optional ByVal IsEditable As Boolean = False)

        Dim ds As New DataSet
        Dim DBConn As New DBConn
        Try
            DBConn.Open()
            DBConn.FillDataSet(ds, "Data", Query)

            Grid.DataSource = ds.Tables("Data")
            Grid.OptionsBehavior.Editable = IsEditable
            For Each Row As DevExpress.XtraVerticalGrid.Rows.EditorRow In Grid.Rows
                If Row.Properties.RowType = Type.GetType("System.DateTime") Then
                    Row.Properties.Format.FormatString = "dd-MMM-yyyy  HH:mm:ss"
                    Row.Properties.Format.FormatType = DevExpress.Utils.FormatType.DateTime
                End If
                Row.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
            Next
            Grid.BestFit()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds a vertical grid as an entry form from entity metadata in two passes. The first pass
    ''' creates one repository editor per entity, chosen by ControlType and named after its
    ''' ColumnName. The second pass creates one editor row per entity, links it to that editor by
    ''' name, and files it under a category row named after the entity's Category. Values come from
    ''' ValuesRow when a record is being edited, and from each entity's DefaultValue when ValuesRow
    ''' is Nothing.
    ''' </summary>
    Public Sub FillVerticalGrid(ByRef Grid As VGridControl, ByRef EntityList As List(Of JellyEntityClass), ByRef ComboInfoList As List(Of ComboDBInfo), ByRef LookupEditInfoList As List(Of LookupEditDBInfo), ByVal ValuesRow As DataRow, ByVal KeyColumnName As String)

        ' BeginUpdate holds repainting until EndUpdate, and the open editor is closed before its
        ' rows and repository items are removed.
        Grid.BeginUpdate()
        Grid.CloseEditor()
        Grid.Rows.Clear()
        Grid.RepositoryItems.Clear()

        'Create and add repository items for the specified control types
        'Create and add vertical grid rows (TControlRow type)
        Dim category As DevExpress.XtraVerticalGrid.Rows.CategoryRow
        Dim item As DevExpress.XtraEditors.Repository.RepositoryItem = Nothing

        For Each Entity As JellyEntityClass In EntityList
            If Entity.ControlType = JellyEntityClass.JellyControlTypes.TextBox Or Entity.ControlType = JellyEntityClass.JellyControlTypes.TextBoxReadOnly Or Entity.ControlType = JellyEntityClass.JellyControlTypes.TextBoxUnicode Then
                item = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
            ElseIf Entity.ControlType = JellyEntityClass.JellyControlTypes.MemoExEdit Then
                item = New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
                CType(item, DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit).AutoHeight = True
                CType(item, DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit).ShowIcon = False
                CType(item, DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit).AcceptsTab = False
            ElseIf Entity.ControlType = JellyEntityClass.JellyControlTypes.PickImage Then
                item = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
                CType(item, DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit).SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
                CType(item, DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit).PictureStoreMode = DevExpress.XtraEditors.Controls.PictureStoreMode.ByteArray
            ElseIf Entity.ControlType = JellyEntityClass.JellyControlTypes.Password Then
                item = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
                CType(item, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).PasswordChar = "*"
            ElseIf Entity.ControlType = JellyEntityClass.JellyControlTypes.ComboBox Then
                item = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
                ' Every ComboDBInfo aimed at this column adds its values, so two matching entries
                ' put both lists into one combo.
                For Each info As ComboDBInfo In ComboInfoList
                    If info.PopulateForColumnName = Entity.ColumnName Then
                        FillDevexRepositoryItemCombox(CType(item, DevExpress.XtraEditors.Repository.RepositoryItemComboBox), info.DBTableName, info.DBColumnName)
                    End If
                Next
            ElseIf Entity.ControlType = JellyEntityClass.JellyControlTypes.LookupEdit Then
                item = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
                ' Each matching LookupEditDBInfo rebinds the same editor, so when several match,
                ' the last one sets the source.
                For Each info As LookupEditDBInfo In LookupEditInfoList
                    If info.PopulateForColumnName = Entity.ColumnName Then
                        FillDevexRepositoryLookupEdit(CType(item, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit), info.DBTableName, info.ValueMember, info.DisplayMember)
                    End If
                Next
            ElseIf Entity.ControlType = JellyEntityClass.JellyControlTypes.DatePicker Then
                item = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
            ElseIf Entity.ControlType = JellyEntityClass.JellyControlTypes.Spin Then
                item = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
                item.Name = Entity.ColumnName
                ' IsFloatValue set to False makes the spin editor accept whole numbers only.
                CType(item, DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit).IsFloatValue = False
            ElseIf Entity.ControlType = JellyEntityClass.JellyControlTypes.CheckBox Then
                item = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
            End If
            ' This Name is the key the second pass uses to find the editor in RepositoryItems.
            item.Name = Entity.ColumnName
            Grid.RepositoryItems.Add(item)
        Next
        category = Nothing
        For Each Entity As JellyEntityClass In EntityList
            Dim row As New DevExpress.XtraVerticalGrid.Rows.EditorRow
            row.Properties.Caption = Entity.ColumnDisplayName
            row.Name = Entity.ColumnName
            row.Properties.RowEdit = Grid.RepositoryItems(Entity.ColumnName)
            Dim value As Object = Nothing
            ' The nested single-line If acts as a plain Else, so without a row, a new record
            ' starts from the entity's default.
            If ValuesRow IsNot Nothing Then value = ValuesRow(Entity.ColumnName) Else If ValuesRow Is Nothing Then value = Entity.DefaultValue
            row.Properties.Value = value
            ' The key column is always disabled, so an existing record's key cannot be changed
            ' from the form; TextBoxReadOnly entities and those flagged IsReadonly are disabled
            ' too.
            If Entity.ColumnName = KeyColumnName Or Entity.ControlType = JellyEntityClass.JellyControlTypes.TextBoxReadOnly Or Entity.IsReadonly Then row.Enabled = False Else row.Enabled = True
            row.Appearance.Options.UseTextOptions = True
            row.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
            ' Categories appear in the order of their first entity. Entities with categories A, B,
            ' A give category rows A and B, with the first and third entities under A.
            If Not VerticalGridRowExists(Grid, Entity.Category) Then
                'Create a new category in the second level up in hierarchy -> ColumnDisplayName
                category = New DevExpress.XtraVerticalGrid.Rows.CategoryRow(Entity.Category)
                category.Name = Entity.Category
                Grid.Rows.Add(category)

            Else
                category = CType(Grid.Rows(Entity.Category), DevExpress.XtraVerticalGrid.Rows.CategoryRow)
            End If
            'Add the param child row to the corresponding category
            category.ChildRows.Add(row)

        Next
        Grid.EndUpdate()
    End Sub
    ''' <summary>
    ''' Returns the first row of the query result, still attached to its table. It returns Nothing
    ''' when the query yields no rows, or when it fails after showing the message.
    ''' </summary>
    Public Function GetDataRow(ByVal Query As String) As DataRow
        Dim ds As New DataSet
        Dim DBConn As New DBConn
        Try
            DBConn.Open()
            DBConn.FillDataSet(ds, "Data", Query)
            If ds.Tables(0).Rows.Count > 0 Then
                Return ds.Tables(0).Rows(0)
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Adds the column's values, sorted by that column, to the combo's items without clearing
    ''' earlier ones. It then hides the text editor, so the user picks from the list instead of
    ''' typing.
    ''' </summary>
    Public Sub FillDevexRepositoryItemCombox(ByRef Combo As DevExpress.XtraEditors.Repository.RepositoryItemComboBox, ByVal ComboDBTableName As String, ComboDBColumnName As String)
        Dim ds As New DataSet
        Dim DBConn As New DBConn
        Dim Query As String = ""
        Try
            DBConn.Open()
            Query = "Select " & ComboDBColumnName & "  From  " & ComboDBTableName & " Order By " & ComboDBColumnName
            DBConn.FillDataSet(ds, "Data", Query)
            For i As Integer = 0 To ds.Tables("Data").Rows.Count - 1
                Combo.Items.Add(ds.Tables("Data").Rows(i)(ComboDBColumnName))
            Next
            Combo.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Binds the editor to a table's value and display columns, ordered by the value column.
    ''' ValueMember is the value that is stored, and DisplayMember is the text the user sees.
    ''' </summary>
    Public Sub FillDevexRepositoryLookupEdit(ByRef LookupEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit, ByVal DBTableName As String, ByVal ValueMember As String, ByVal DisplayMember As String)
        Dim ds As New DataSet
        Dim DBConn As New DBConn
        Dim Query As String = ""
        Try
            DBConn.Open()
            Query = "Select " & ValueMember & "," & DisplayMember & "  From  " & DBTableName & " Order By " & ValueMember
            DBConn.FillDataSet(ds, "Data", Query)
            LookupEdit.DataSource = ds.Tables("Data")
            LookupEdit.DisplayMember = DisplayMember
            LookupEdit.ValueMember = ValueMember
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Does the same binding for a standalone LookUpEdit, except that the caller supplies the whole
    ''' query, which must return both member columns.
    ''' </summary>
    Public Sub FillLookupEdit(ByRef LookupEditCtrl As DevExpress.XtraEditors.LookUpEdit, ByVal Query As String, ByVal ValueMember As String, ByVal DisplayMember As String)
        Dim ds As New DataSet
        Dim DBConn As New DBConn

        Try
            DBConn.Open()
            DBConn.FillDataSet(ds, "Data", Query)
            LookupEditCtrl.Properties.DataSource = ds.Tables("Data")
            LookupEditCtrl.Properties.DisplayMember = DisplayMember
            LookupEditCtrl.Properties.ValueMember = ValueMember
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Performs a soft delete: IsActive is set to 0 instead of removing the row, which makes the
    ''' record drop out of the IsActive=1 queries in FillDevexGrid. The key value is pasted without
    ''' quotes, so numeric keys work as given while text keys need the caller to add quotes.
    ''' </summary>
    Public Sub DeactiveRecord(ByVal DBTableName As String, ByVal DBKeyColumnName As String, ByVal DBKeyColumnValue As String)
        Dim DBConn As New DBConn
        Dim Query As String = ""
        Try
            DBConn.Open()
            Query = "Update " & DBTableName & "  Set IsActive=0  Where " & DBKeyColumnName & " = " & DBKeyColumnValue
            DBConn.ExecuteNonQuery(Query)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Counts active Staff rows whose UserName is non-blank after trimming, with NULL counted as
    ''' blank; a failure shows the message and returns 0.
    ''' </summary>
    Public Function GetLoginsCount() As Integer
        Dim DBConn As New DBConn
        Dim Query As String = ""

        Try
            DBConn.Open()
            Query = "Select Count(*) From Staff Where IsActive=1 And Ltrim(Rtrim(ISNULL(UserName, ''))) <> '' "
            Dim value As Integer = DBConn.ExecuteScalar(Query)
            Return value
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()

        End Try
    End Function
    ''' <summary>
    ''' Returns the active staff member's UserName, or an empty string when no row comes back.
    ''' StaffID is inserted without quotes, so it must be numeric text.
    ''' </summary>
    Public Function GetUserNameForStaffID(ByVal StaffID As String) As String
        Dim DBConn As New DBConn
        Dim Query As String = ""

        Try
            DBConn.Open()
            Query = "Select UserName From Staff Where IsActive=1 And StaffID= " & StaffID
            Dim UserName As Object = DBConn.ExecuteScalar(Query)
            If UserName Is Nothing Then
                Return String.Empty
            Else
                Return UserName
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Function
    Public Function SaveVerticalGridRecord(ByRef VGridControlDetails As DevExpress.XtraVerticalGrid.VGridControl, ByRef EntityList As List(Of JellyEntityClass), ByVal DBTableName As String, ByVal DBKeyColumnName As String, ByVal DBKeyValue As String) As Boolean
        Dim DBConn As DBConn
        Dim InsertCommand As String
        Dim picImageParaName As String
        Dim pictureParaValue As Object
        'Grab details from the details grid
        If DBTableName = "Staff" Then
            Dim UserName As String = GetUserNameForStaffID(DBKeyValue)
            ' A missing UserName row yields Nothing, which is not DBNull but compares equal to an
            ' empty string, so both checks are skipped; they are also skipped for a DBNull or
            ' empty UserName.
            If GetVerticalGridColumnValue(VGridControlDetails, "UserName") IsNot DBNull.Value AndAlso GetVerticalGridColumnValue(VGridControlDetails, "UserName") <> String.Empty Then
                ' The limit only blocks giving a login to a staff member who has none yet. With
                ' AllowedNumberOfLogins at 4 and four active logins, a new username is refused,
                ' while renaming an existing login passes because its stored UserName is not
                ' empty.
                If UserName = String.Empty And GetLoginsCount() >= AllowedNumberOfLogins Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Maximum of " & CStr(AllowedNumberOfLogins) & " logins can be created.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If
                ' Rejects a username that any other StaffID already holds.
                If UserNameExists(GetVerticalGridColumnValue(VGridControlDetails, "UserName"), DBKeyValue) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("This UserName is already assigned to another staff member. Please choose some other.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If
            End If
        End If
        ' The column order follows the grid's category and row order, and the VALUES loop below
        ' walks the same order, so column names and values line up.
        InsertCommand = "Insert Into " & DBTableName & "("
        For Each category As DevExpress.XtraVerticalGrid.Rows.CategoryRow In VGridControlDetails.Rows
            For Each row As DevExpress.XtraVerticalGrid.Rows.EditorRow In category.ChildRows
                InsertCommand &= "[" & row.Name & "]" & ","
            Next
        Next
        ' Every PickImage row writes @Picture, and pictureParaValue keeps the value of the last
        ' such row walked.
        picImageParaName = "@Picture" : pictureParaValue = Nothing
        ' Removes the comma left by the loop before closing the column list.
        InsertCommand = (InsertCommand.Remove(InsertCommand.Length - 1, 1)) & ")" & vbCrLf & " Values("
        For Each category As DevExpress.XtraVerticalGrid.Rows.CategoryRow In VGridControlDetails.Rows
            For Each row As DevExpress.XtraVerticalGrid.Rows.EditorRow In category.ChildRows
                ' GetEntityByName must find an entity for every row name, because a Nothing result
                ' would throw when ControlType is read.
                If GetEntityByName(row.Name, EntityList).ControlType = JellyEntityClass.JellyControlTypes.CheckBox Then
                    ' Checkbox values go in as the bare literals 1 or 0 from Bool2Bit.
                    InsertCommand &= (Bool2Bit(CBool(row.Properties.Value))) & ","
                ElseIf GetEntityByName(row.Name, EntityList).ControlType = JellyEntityClass.JellyControlTypes.DatePicker Then
                    ' Dates are written as 'yyyy-MM-dd HH:mm:ss' literals, and empty dates as
                    ' Null.
                    InsertCommand &= (If(row.Properties.Value Is Nothing Or row.Properties.Value Is DBNull.Value, "Null", "'" & CStandardDateTime(CDate(row.Properties.Value)) & "'") + ",")
                ElseIf GetEntityByName(row.Name, EntityList).ControlType = JellyEntityClass.JellyControlTypes.TextBoxUnicode Then
                    ' Unicode text gets the N prefix. ReplaceQuotes trims the text and turns
                    ' single quotes into backticks, so text typed with apostrophes is stored
                    ' differently from how it was typed.
                    InsertCommand &= (If(row.Properties.Value Is Nothing Or row.Properties.Value Is DBNull.Value, "Null", "N'" & ReplaceQuotes(row.Properties.Value.ToString) & "'") + ",")
                ElseIf GetEntityByName(row.Name, EntityList).ControlType = JellyEntityClass.JellyControlTypes.PickImage Then
                    ' A picture becomes the @Picture placeholder, so its bytes travel as a
                    ' parameter rather than as SQL text.
                    InsertCommand &= (IIf(row.Properties.Value Is Nothing Or row.Properties.Value Is DBNull.Value, "Null", picImageParaName) + ",")
                    pictureParaValue = row.Properties.Value
                Else
                    ' Every other type, numbers included, goes in quoted and trimmed, with its
                    ' quotes replaced.
                    InsertCommand &= (If(row.Properties.Value Is Nothing Or row.Properties.Value Is DBNull.Value, "Null", "'" & ReplaceQuotes(row.Properties.Value.ToString) & "'") + ",")
                End If
            Next
        Next
        InsertCommand = (InsertCommand.Remove(InsertCommand.Length - 1, 1)) & ")"
        Dim UpdateCommand As String = "Update " & DBTableName & " SET " & vbCrLf
        For Each category As DevExpress.XtraVerticalGrid.Rows.CategoryRow In VGridControlDetails.Rows
            For Each row As DevExpress.XtraVerticalGrid.Rows.EditorRow In category.ChildRows
                If GetEntityByName(row.Name, EntityList).ControlType = JellyEntityClass.JellyControlTypes.CheckBox Then
                    UpdateCommand &= "[" & row.Name & "] = " & (Bool2Bit(CBool(row.Properties.Value))) & ","
                ElseIf GetEntityByName(row.Name, EntityList).ControlType = JellyEntityClass.JellyControlTypes.DatePicker Then
                    UpdateCommand &= ("[" & row.Name & "] = " & (If(row.Properties.Value Is Nothing Or row.Properties.Value Is DBNull.Value, "Null", "'" & CStandardDateTime(CDate(row.Properties.Value)) & "'") + ","))
                ElseIf GetEntityByName(row.Name, EntityList).ControlType = JellyEntityClass.JellyControlTypes.PickImage Then
                    UpdateCommand &= ("[" & row.Name & "] = " & (IIf(row.Properties.Value Is Nothing Or row.Properties.Value Is DBNull.Value, "Null", picImageParaName) + ","))
                    pictureParaValue = row.Properties.Value
                Else
                    UpdateCommand &= "[" & row.Name & "] = " & (If(row.Properties.Value Is Nothing Or row.Properties.Value Is DBNull.Value, "Null", "'" & ReplaceQuotes(row.Properties.Value.ToString) & "'") + ",")
                End If
            Next
        Next
        ' The key value is quoted with its own quotes doubled rather than passed through
        ' ReplaceQuotes, so it matches the stored key exactly.
        UpdateCommand = (UpdateCommand.Remove(UpdateCommand.Length - 1, 1)) & " Where [" & DBKeyColumnName & "] = '" & Replace(DBKeyValue, "'", "''") & "'"
        DBConn = New DBConn
        Try
            DBConn.Open()
            DBConn.ClearParameters()
            ' The parameter is added only when the picture placeholder is present. Both commands
            ' are built from the same rows, so this test on InsertCommand also covers the UPDATE.
            If InsertCommand.Contains(picImageParaName) Then DBConn.AddParameter(picImageParaName, pictureParaValue)
            ' RowExists opens its own connection for the existence check, while this connection
            ' stays open for the write.
            If RowExists(DBTableName, DBKeyColumnName, DBKeyValue) Then DBConn.ExecuteNonQuery(UpdateCommand) Else DBConn.ExecuteNonQuery(InsertCommand)
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        Finally
            DBConn.Close()
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Runs a linear search and returns the first entity whose ColumnName equals Name, or Nothing
    ''' when none does.
    ''' </summary>
    Public Function GetEntityByName(ByVal Name As String, ByRef EntityList As List(Of JellyEntityClass)) As JellyEntityClass
        Dim temp As JellyEntityClass = Nothing
        For Each Entity As JellyEntityClass In EntityList
            If Entity.ColumnName = Name Then
                temp = Entity : Exit For
            End If
        Next
        Return temp
    End Function
    ''' <summary>
    ''' Searches only the editor rows directly under top-level category rows, which is the layout
    ''' FillVerticalGrid builds. When no row has that name, it falls off the end and returns
    ''' Nothing.
    ''' </summary>
    Public Function GetVerticalGridColumnValue(ByRef VGridControlDetails As DevExpress.XtraVerticalGrid.VGridControl, ByVal ColumnName As String) As Object
        For Each category As DevExpress.XtraVerticalGrid.Rows.CategoryRow In VGridControlDetails.Rows
            For Each row As DevExpress.XtraVerticalGrid.Rows.EditorRow In category.ChildRows
                If row.Name = ColumnName Then
                    Return row.Properties.Value
                End If
            Next
        Next
    End Function
    Public Enum Sources
        Payment
        Add_Cash_To_Petty
        Add_Cash_To_Bank
        Sale_Return
        Purchase_Return
        Monthly_Salaries
        Receive_Employee
        Pay_Employee
        Daily_Expenses
        Monthly_Expenses
        Cash_Transfer
        Bill_Refund
        Pay_Bill
        Invoice_Refund
        Invoice_Receipt
        Invoice
        Purchase_Bill
    End Enum
    ''' <summary>
    ''' Turns a member name into display text by replacing underscores with spaces, so
    ''' Add_Cash_To_Petty gives "Add Cash To Petty".
    ''' </summary>
    Public Function GetSourceName(ByVal s As Sources)
        Return [Enum].GetName(GetType(Sources), s).Replace("_", " ")
    End Function
    ''' <summary>
    ''' Computes the next transaction number on the caller's open connection, which it leaves open.
    ''' With TransIDs up to 57 it returns 58, an empty table gives 1, and a failure shows the
    ''' message and returns -1.
    ''' </summary>
    Public Function GetNewTransactionID(ByRef dbCon As DBConn) As Long
        Try
            Return dbCon.ExecuteScalar("Select case when Max(TransID) is null then 1 else Max(TransID)+1 end From Transactions")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return -1
    End Function

#Region "Linked Accounts"
    ''' <summary>
    ''' Must be loaded with a LinkedAccounts table that has a primary key before any getter below
    ''' runs, because Rows.Find needs a key and throws without one.
    ''' </summary>
    Public dsLinkedAccounts As New DataSet
    Public GStrTitle As String = "Sales Management System"
    Public Function GetAssetsHeaderAccount() As String
        ' Each getter finds the row whose key is a fixed ID from 1 to 18 and returns its
        ' CodeLinkedAccount. Find returns Nothing for a missing ID, and the indexing then throws.
        ' Appending "" here and in the next four getters turns a DBNull code into an empty string.
        Return dsLinkedAccounts.Tables("LinkedAccounts").Rows.Find(CInt(1))("CodeLinkedAccount") & ""
    End Function
    Public Function GetLiabilitiesHeaderAccount() As String
        Return dsLinkedAccounts.Tables("LinkedAccounts").Rows.Find(CInt(2))("CodeLinkedAccount") & ""
    End Function
    Public Function GetEquityHeaderAccount() As String
        Return dsLinkedAccounts.Tables("LinkedAccounts").Rows.Find(CInt(3))("CodeLinkedAccount") & ""
    End Function
    Public Function GetEquityEarningsAccount() As String
        Return dsLinkedAccounts.Tables("LinkedAccounts").Rows.Find(CInt(4))("CodeLinkedAccount") & ""
    End Function
    Public Function GetExpensesHeaderAccount() As String
        Return dsLinkedAccounts.Tables("LinkedAccounts").Rows.Find(CInt(5))("CodeLinkedAccount") & ""
    End Function
    Public Function GetInventoryAccount() As String
        ' From here on no "" is appended, so a DBNull code fails in the conversion to String
        ' instead of giving empty text.
        Return dsLinkedAccounts.Tables("LinkedAccounts").Rows.Find(CInt(6))("CodeLinkedAccount")
    End Function
    Public Function GetCustomerReceivablesAccount() As String
        Return dsLinkedAccounts.Tables("LinkedAccounts").Rows.Find(CInt(7))("CodeLinkedAccount")
    End Function
    Public Function GetPDCReceivablesAccount() As String
        Return dsLinkedAccounts.Tables("LinkedAccounts").Rows.Find(CInt(8))("CodeLinkedAccount")
    End Function
    Public Function GetSupplierPayablesAccount() As String
        Return dsLinkedAccounts.Tables("LinkedAccounts").Rows.Find(CInt(9))("CodeLinkedAccount")
    End Function
    Public Function GetPDCPayablesAccount() As String
        Return dsLinkedAccounts.Tables("LinkedAccounts").Rows.Find(CInt(10))("CodeLinkedAccount")
    End Function
    Public Function GetSalesRevenueAccount() As String
        Return dsLinkedAccounts.Tables("LinkedAccounts").Rows.Find(CInt(11))("CodeLinkedAccount")
    End Function
    Public Function GetFreightCollectedAccount() As String
        Return dsLinkedAccounts.Tables("LinkedAccounts").Rows.Find(CInt(12))("CodeLinkedAccount")
    End Function
    Public Function GetCostOfItemsAccount() As String
        Return dsLinkedAccounts.Tables("LinkedAccounts").Rows.Find(CInt(13))("CodeLinkedAccount")
    End Function
    Public Function GetDiscountsGivenAccount() As String
        Return dsLinkedAccounts.Tables("LinkedAccounts").Rows.Find(CInt(14))("CodeLinkedAccount")
    End Function
    Public Function GetFreightPaidAccount() As String
        Return dsLinkedAccounts.Tables("LinkedAccounts").Rows.Find(CInt(15))("CodeLinkedAccount")
    End Function
    Public Function GetDiscountTakenAccount() As String
        Return dsLinkedAccounts.Tables("LinkedAccounts").Rows.Find(CInt(16))("CodeLinkedAccount")
    End Function
    Public Function GetSalaryExpenseAccount() As String
        Return dsLinkedAccounts.Tables("LinkedAccounts").Rows.Find(CInt(17))("CodeLinkedAccount")
    End Function
    Public Function GetStaffAdvancesAccount() As String
        Return dsLinkedAccounts.Tables("LinkedAccounts").Rows.Find(CInt(18))("CodeLinkedAccount")
    End Function

#End Region
    ''' <summary>
    ''' Builds CODE_LENGTH zeros, which is "0000" for 4; used as a numeric format string, that pads
    ''' 7 to "0007".
    ''' </summary>
    Public Function GetCodeformat() As String
        Dim CodeStr As String = ""

        For i As Integer = 0 To CODE_LENGTH - 1
            CodeStr &= "0"
        Next

        Return CodeStr
    End Function
    ''' <summary>
    ''' Appending "" turns Nothing into an empty string before trimming. Each single quote becomes a
    ''' backtick, so the result can sit inside SQL quotes; "Joe's " comes back as "Joe`s".
    ''' </summary>
    Public Function ReplaceQuotes(ByVal InputString As String) As String
        Return (InputString & "").Trim.Replace("'", "`")
    End Function
    ''' <summary>
    ''' The two overloads pick the table by name or by index; both bind the source before setting
    ''' the member names.
    ''' </summary>
    Public Sub PopCombo(ByRef combo As System.Windows.Forms.ComboBox, ByRef ds As DataSet, ByVal Datasets_Table_Name As String, ByVal _DisplayMember As String, ByVal _ValueMember As String)
        combo.DataSource = ds.Tables(Datasets_Table_Name)
        combo.DisplayMember = _DisplayMember
        combo.ValueMember = _ValueMember
    End Sub
    Public Sub PopCombo(ByRef combo As System.Windows.Forms.ComboBox, ByRef ds As DataSet, ByVal Datasets_Table_Index As Integer, ByVal _DisplayMember As String, ByVal _ValueMember As String)
        combo.DataSource = ds.Tables(Datasets_Table_Index)
        combo.DisplayMember = _DisplayMember
        combo.ValueMember = _ValueMember
    End Sub
    ''' <summary>
    ''' Gives the text "1" or "0", which is used as a SQL bit literal.
    ''' </summary>
    Public Function Bool2Bit(ByVal Value As Boolean) As String
        If Value = True Then
            Return CStr(1)
        Else
            Return CStr(0)
        End If
    End Function
    ''' <summary>
    ''' Accepts anything that Double.Parse can read in the current culture once converted to String.
    ''' Nothing, empty text, or text such as "12a" returns False.
    ''' </summary>
    Public Function IsNumeric(ByVal MyValue As Object) As Boolean
        Try
            System.Double.Parse(CType(MyValue, String))
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Parses twice, first to reject non-numbers and then to compare with zero: "0" and "-3" give
    ''' False, and "0.01" gives True.
    ''' </summary>
    Public Function IsNumericGreaterThanZero(ByVal MyValue As Object) As Boolean
        Try
            System.Double.Parse(CType(MyValue, String))
        Catch ex As Exception
            Return False
        End Try
        If System.Double.Parse(CType(MyValue, String)) > 0 Then Return True Else Return False
    End Function
    'Listview stuff
    Public Sub FillListView(ByRef listView As System.Windows.Forms.ListView, ByRef DView As DataView,
                            ByVal alternateColor As System.Drawing.Color, Optional ByVal autoResizeColIndex As Integer = -1, Optional ByVal colMinWidth As Integer = 10, Optional ByVal stateImageIndex As Integer = -1,
                            Optional ByVal selectFirstRecord As Boolean = True)
        ' Rebuilds the list from the view. Column 0 becomes each item's text and the other columns
        ' become sub-items, with "" appended so DBNull shows as empty. Every second item, meaning
        ' the second, the fourth and so on, gets alternateColor. The first item can be selected,
        ' and then either the last column or the one at autoResizeColIndex is stretched to fill
        ' the remaining width.
        listView.Items.Clear()
        Dim c As Short
        Dim bgColorBool As Boolean = False

        Dim noOfColumns As Short = CType(DView.Table.Columns.Count, Short)
        For Each dr As DataRowView In DView
            Dim lvi As New System.Windows.Forms.ListViewItem()
            lvi.Text = CType(dr(0), String)
            If stateImageIndex <> -1 Then
                lvi.StateImageIndex = stateImageIndex
            End If

            For c = 1 To CType(noOfColumns - 1, Short)
                lvi.SubItems.Add(dr(c) & "")
            Next

            'Making column alternate items to have different backcolor
            If bgColorBool Then
                lvi.BackColor = alternateColor
                bgColorBool = False
            Else
                bgColorBool = True
            End If

            listView.Items.Add(lvi)
        Next
        'Select the first record in the list if there's at least one record in the list
        If selectFirstRecord Then
            If listView.Items.Count > 0 Then
                listView.Select()
                listView.Items(0).Selected = True
            End If
        End If
        If autoResizeColIndex = -1 Then SetLastColumnWidth(listView, 10) Else SetColumnWidth(listView, autoResizeColIndex, colMinWidth)

    End Sub
    ''' <summary>
    ''' Gives the last column the width left after the other columns plus 4 pixels, but never less
    ''' than lastColumnMinWidth. The item estimate, (Height-33)/13 rounded and then minus one,
    ''' decides whether 17 more pixels come off. A 200-pixel-high list gives 167/13 = 12.85, rounded
    ''' to 13, minus 1 = 12, so 13 or more items narrow the column. Any exception, such as for a
    ''' list without columns, is swallowed.
    ''' </summary>
    Public Sub SetLastColumnWidth(ByRef listView As System.Windows.Forms.ListView, Optional ByVal lastColumnMinWidth As Integer = 10)
        Try

            Dim totalWidth As Integer = 0
            Dim i As Integer
            For i = 0 To listView.Columns.Count - 2
                totalWidth += listView.Columns(i).Width
            Next
            Dim lastColumnWidth As Integer = listView.Width - (totalWidth + 4)
            If lastColumnWidth < lastColumnMinWidth Then lastColumnWidth = lastColumnMinWidth
            Dim noOfListViewItemRowsWithNoScrollBars As Integer = (((listView.Height - 33) / 13))
            noOfListViewItemRowsWithNoScrollBars = noOfListViewItemRowsWithNoScrollBars - 1
            If listView.Items.Count > noOfListViewItemRowsWithNoScrollBars Then lastColumnWidth -= 17
            listView.Columns(listView.Columns.Count - 1).Width = lastColumnWidth
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Does the same calculation as SetLastColumnWidth for the column at columnIndex, summing every
    ''' other column's width. An index outside the columns throws, the exception is swallowed, and
    ''' the widths stay as they were.
    ''' </summary>
    Public Sub SetColumnWidth(ByRef listView As System.Windows.Forms.ListView, ByVal columnIndex As Integer, Optional ByVal columnMinWidth As Integer = 10)
        Try
            Dim totalWidth As Integer = 0
            Dim i As Integer
            For i = 0 To listView.Columns.Count - 1
                If Not i = columnIndex Then
                    totalWidth += listView.Columns(i).Width
                End If
            Next

            Dim autoResizeColWidth As Integer = listView.Width - (totalWidth + 4)
            If autoResizeColWidth < columnMinWidth Then autoResizeColWidth = columnMinWidth
            Dim noOfListViewItemRowsWithNoScrollBars As Integer = (((listView.Height - 33) / 13))
            noOfListViewItemRowsWithNoScrollBars = noOfListViewItemRowsWithNoScrollBars - 1
            If listView.Items.Count > noOfListViewItemRowsWithNoScrollBars Then autoResizeColWidth -= 17
            listView.Columns(columnIndex).Width = autoResizeColWidth
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Returns the index of the first item whose text in columnIndex equals item exactly, case
    ''' included. With no match it also returns 0, the same result as a match on the first item.
    ''' </summary>
    Public Function ListViewItemIndex(ByRef list As System.Windows.Forms.ListView, ByVal item As String, Optional ByVal columnIndex As Integer = 0)
        For i As Integer = 0 To list.Items.Count - 1
            Dim str As String = list.Items(i).SubItems(columnIndex).Text
            If str.Equals(item) Then
                Return i
            End If
        Next
        Return 0
    End Function
    ''' <summary>
    ''' Produces fixed yyyy-MM-dd text for SQL date literals, whatever the user's date order;
    ''' CStandardDateTime adds the 24-hour time.
    ''' </summary>
    Public Function CStandardDate(ByVal dateObj As Date) As String
        Return dateObj.ToString("yyyy-MM-dd")
    End Function
    Public Function CStandardDateTime(ByVal dateObj As Date) As String
        Return dateObj.ToString("yyyy-MM-dd HH:mm:ss")
    End Function
    ''' <summary>
    ''' Splits the range from FromDate to ToDate into calendar-month slabs after dropping the times.
    ''' FromDateArray holds each slab's start and ToDateArray its end. For 15 Jan 2023 to 10 Mar
    ''' 2023, the starts are 15 Jan, 1 Feb and 1 Mar, and the ends are 31 Jan, 28 Feb and 10 Mar. A
    ''' range inside one month, or a FromDate later than ToDate, gives one slab from FromDate to
    ''' ToDate.
    ''' </summary>
    Public Sub GetMonthsSlabs(ByVal FromDate As Date, ByVal ToDate As Date, ByRef FromDateArray As Date(), ByRef ToDateArray As Date())
        ReDim FromDateArray(0)
        FromDate = FromDate.Date : ToDate = ToDate.Date
        Dim tempDate As Date = FromDate : FromDateArray(0) = FromDate
        While (tempDate <= ToDate)
            'Move to the first day of the next month
            Dim previousDate As New Date(tempDate.Year, tempDate.Month, Date.DaysInMonth(tempDate.Year, tempDate.Month))
            ' Jumps from any day to the first of the following month by taking the month's last
            ' day and adding one.
            tempDate = previousDate.AddDays(1)
            If tempDate <= ToDate Then ReDim Preserve FromDateArray(UBound(FromDateArray) + 1) : FromDateArray(UBound(FromDateArray)) = tempDate
        End While
        Dim i As Integer = 0
        ' Each slab except the last ends on the day before the next slab starts.
        For i = 1 To FromDateArray.Length - 1
            ReDim Preserve ToDateArray(i - 1)
            ToDateArray(i - 1) = FromDateArray(i).AddDays(-1)
        Next
        ' The final slab always ends on ToDate. The single-slab case needs its own branch because
        ' the loop above created no ToDateArray.
        If FromDateArray.Length = 1 Then ReDim ToDateArray(0) : ToDateArray(0) = ToDate Else ReDim Preserve ToDateArray(UBound(ToDateArray) + 1) : ToDateArray(UBound(ToDateArray)) = ToDate
    End Sub
    ''' <summary>
    ''' Sums the rent over the month slabs. A slab covering a whole calendar month adds
    ''' RentPerMonth, and a partial slab adds RentPerMonth times its days divided by that month's
    ''' length. With 3100 per month from 15 Jan 2023 to 10 Mar 2023: January's 17 days give 1700,
    ''' February is whole at 3100, and March's 10 days give 1000, making 5800 in all.
    ''' </summary>
    Public Function CalculateNPBRent(ByVal ContractID As Long, ByVal RentPerMonth As Double, ByVal RentStartDate As Date, ByVal RentEndDate As Date) As Double
        Dim TotalRent As Double = 0 : Dim NoOfDaysInMonth, NoOfDays As Integer
        Dim FromDateArray As Date() = Nothing : Dim ToDateArray As Date() = Nothing
        GetMonthsSlabs(RentStartDate, RentEndDate, FromDateArray, ToDateArray)

        For i As Integer = 0 To FromDateArray.Length - 1
            'check if the date slabs are in a complete month or not
            If FromDateArray(i).Day = 1 And ToDateArray(i).Day = Date.DaysInMonth(ToDateArray(i).Year, ToDateArray(i).Month) Then
                TotalRent += RentPerMonth
            Else
                NoOfDays = ToDateArray(i).Subtract(FromDateArray(i)).Days + 1 : NoOfDaysInMonth = Date.DaysInMonth(FromDateArray(i).Year, FromDateArray(i).Month)
                TotalRent += ((NoOfDays * RentPerMonth) / NoOfDaysInMonth)
            End If
        Next
        Return TotalRent
    End Function
    ''' <summary>
    ''' Months 1 to 12 map to upper-case three-letter names; any other number leaves MonthName
    ''' unassigned, so Nothing is returned.
    ''' </summary>
    Public Function GetMonthName(ByVal month As Integer) As String
        Dim MonthName As String
        Select Case month
            Case 1
                MonthName = "JAN"
            Case 2
                MonthName = "FEB"
            Case 3
                MonthName = "MAR"
            Case 4
                MonthName = "APR"
            Case 5
                MonthName = "MAY"
            Case 6
                MonthName = "JUN"
            Case 7
                MonthName = "JUL"
            Case 8
                MonthName = "AUG"
            Case 9
                MonthName = "SEP"
            Case 10
                MonthName = "OCT"
            Case 11
                MonthName = "NOV"
            Case 12
                MonthName = "DEC"
        End Select
        Return MonthName
    End Function
    ''' <summary>
    ''' Strips \bin\Debug, \bin\Release and then \bin from the startup folder. A program run from
    ''' ...\App\bin\Debug therefore resolves to ...\App and finds DbConnection.txt and the Cursors
    ''' folder there. Replace acts on every occurrence in the path, not only at its end.
    ''' </summary>
    Public Function GetApplicationPath() As String
        Dim AppPath As String = Windows.Forms.Application.StartupPath
        AppPath = AppPath.Replace("\bin\Debug", "").Replace("\bin\Release", "").Replace("\bin", "")
        Return AppPath
    End Function
#Region "Cleanup Utilities"
    ''' <summary>
    ''' Works on a folder despite its name. It builds a new access list with one Allow rule that
    ''' gives UserAccount Modify rights, inherited by subfolders and files. It turns off inheritance
    ''' from the parent without keeping the inherited rules, then writes the list to FolderPath, so
    ''' the folder's access list afterwards holds just this explicit rule.
    ''' </summary>
    Public Sub GivePermissionsToFile(ByVal FolderPath As String, ByVal UserAccount As String)
        Dim folder As DirectoryInfo = New DirectoryInfo(FolderPath)
        Dim security As New System.Security.AccessControl.DirectorySecurity
        security.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule(UserAccount, System.Security.AccessControl.FileSystemRights.Modify, System.Security.AccessControl.InheritanceFlags.ContainerInherit Or System.Security.AccessControl.InheritanceFlags.ObjectInherit, System.Security.AccessControl.PropagationFlags.None, System.Security.AccessControl.AccessControlType.Allow))
        security.SetAccessRuleProtection(True, False)
        folder.SetAccessControl(security)


    End Sub
#End Region

    ''' <summary>
    ''' PackQuantity has the form AxB, with x in either case, and one pack holds A times B loose
    ''' units; the result is the number of packs as a fraction. "10x2" with 50 loose units gives
    ''' 50/20 = 2.5. Text without an x throws an index error, and a product of 0 gives an infinite
    ''' or NaN result from the floating-point division.
    ''' </summary>
    Public Function GetStockForPack(ByVal PackQuantity As String, ByVal LooseQuantity As Long) As Double
        Dim CharArr() As Char = {"x", "X"}
        Dim LooseEquivalentOfOnePack As Integer = CInt(PackQuantity.Split(CharArr)(0)) * CInt(PackQuantity.Split(CharArr)(1))
        Return (LooseQuantity / LooseEquivalentOfOnePack)
    End Function
    ''' <summary>
    ''' Multiplies Quantity by the loose units per pack when Type is "PACK" in any case, and
    ''' otherwise returns it unchanged; PACK with "10x2" and 3 gives 60. PackQuantity is parsed even
    ''' for loose quantities, so a malformed value throws either way.
    ''' </summary>
    Public Function ConvertPackQuantityToLooseIfAny(ByVal Type As String, ByVal PackQuantity As String, ByVal Quantity As Long) As Double
        Dim CharArr() As Char = {"x", "X"}
        Dim LooseEquivalentOfOnePack As Integer = CInt(PackQuantity.Split(CharArr)(0)) * CInt(PackQuantity.Split(CharArr)(1))

        Return (IIf(Type.ToUpper = "PACK", Quantity * LooseEquivalentOfOnePack, Quantity))
    End Function
    ''' <summary>
    ''' Reads the product's Expires flag on its own connection; a failure shows the message and
    ''' returns False.
    ''' </summary>
    Public Function Expires(ByVal ProductCode As String) As Boolean
        Dim DBConn As New DBConn
        Try
            DBConn.Open()
            Return DBConn.ExecuteScalar("Select Expires from ProductsManager Where Code='" & Replace(ProductCode, "'", "''") & "'")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Does the same lookup on the caller's already open connection, which is left open.
    ''' </summary>
    Public Function Expires(ByVal ProductCode As String, ByRef dbCon As DBConn) As Boolean
        Try
            Return dbCon.ExecuteScalar("Select Expires from ProductsManager Where Code='" & Replace(ProductCode, "'", "''") & "'")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Returns the product's total loose stock from ProductsManager; the overload below reads one
    ''' batch's stock from ExpiryManager instead. Failures show the message and return 0.
    ''' </summary>
    Public Function GetStockForProduct(ByVal ProductCode As String) As Long
        Dim DBConn As New DBConn
        Try
            DBConn.Open()
            Return DBConn.ExecuteScalar("Select CurrentStockLoose From ProductsManager Where Code='" & Replace(ProductCode, "'", "''") & "'")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Function
    Public Function GetStockForProduct(ByVal ProductCode As String, ByVal BatchNo As String) As Long
        Dim DBConn As New DBConn
        Try
            DBConn.Open()
            Return DBConn.ExecuteScalar("Select Stock From ExpiryManager Where ProductCode='" & Replace(ProductCode, "'", "''") & "' And BatchNo='" & Replace(BatchNo, "'", "''") & "'")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Looks up the code by exact name. No row gives an empty string, and a failure gives Nothing.
    ''' </summary>
    Public Function GetCustomerCodeForName(ByVal Name As String) As String
        Dim DBConn As New DBConn
        Try
            DBConn.Open()
            Dim Code As Object = DBConn.ExecuteScalar("Select [Code] From Customers Where Name='" & Replace(Name, "'", "''") & "'")
            If Code IsNot Nothing Then Return CType(Code, String) Else Return String.Empty
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Does the same name-to-code lookup against Suppliers.
    ''' </summary>
    Public Function GetSupplierCodeForName(ByVal Name As String) As String
        Dim DBConn As New DBConn
        Try
            DBConn.Open()
            Dim Code As Object = DBConn.ExecuteScalar("Select [Code] From Suppliers Where Name='" & Replace(Name, "'", "''") & "'")
            If Code IsNot Nothing Then Return CType(Code, String) Else Return String.Empty
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Runs on the caller's connection and returns the balance as text, or an empty string when no
    ''' row comes back; a failure gives Nothing.
    ''' </summary>
    Public Function GetCustomerBalance(ByVal Code As String, ByRef dbCon As DBConn) As String
        Try
            Dim Balance As Object = dbCon.ExecuteScalar("Select Balance From Customers Where Code='" & Replace(Code, "'", "''") & "'")
            If Balance IsNot Nothing Then Return CType(Balance, String) Else Return String.Empty
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Does the same balance lookup against Suppliers.
    ''' </summary>
    Public Function GetSupplierBalance(ByVal Code As String, ByRef dbCon As DBConn) As String
        Try
            Dim Balance As Object = dbCon.ExecuteScalar("Select Balance From Suppliers Where Code='" & Replace(Code, "'", "''") & "'")
            If Balance IsNot Nothing Then Return CType(Balance, String) Else Return String.Empty
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Counts active products at or below their minimum pack level. The SQL splits PackQuantity at
    ''' the x into two integers, divides the loose stock by their product to get packs, and treats
    ''' zero or negative stock as 0 packs. A MinimumStockLevelPack of -1 leaves the product out, and
    ''' a failure shows the message and returns 0.
    ''' </summary>
    Public Function CheckForLowStock() As Long
        Dim dbCon As New DBConn
        Dim Query As String = ""
        Query &= "Select Count(*) from (select *, Case When CurrentStockLoose <= 0 then 0 else (CurrentStockLoose/(cast(substring(packquantity,1,charindex('x',packquantity)-1) as int) * cast(substring(packquantity,charindex('x',packquantity)+1, len(packquantity)-charindex('x',packquantity)) as int))) end as Packs from ProductsManager ) P Where IsActive=1 And Packs <= MinimumStockLevelPack and MinimumStockLevelPack <> -1 "
        Try
            dbCon.Open()
            Return (dbCon.ExecuteScalar(Query))
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dbCon.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns the doctor's next token number for today: the highest of today's TokenNumbers plus
    ''' one, or 1 when there are none, so numbering restarts each day for each doctor.
    ''' TokenTimeStamp is cut to its date through style 101 before it is compared with today's
    ''' yyyy-MM-dd text. With tokens 1 to 7 issued today, the result is 8.
    ''' </summary>
    Public Function GetNextToken(ByVal DoctorID As String) As Integer
        Dim DBConn As New DBConn
        Dim Query As String
        Try
            DBConn.Open()
            Query = "Select ISNULL(Max(TokenNumber), 0)+1 From Tokens Where cast(convert(nvarchar, TokenTimeStamp, 101) as datetime) = '" & CStandardDate(Now) & "' And DoctorID= " & " " & DoctorID
            Dim value As Object = DBConn.ExecuteScalar(Query)
            Return CType(value, Integer)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns the staff member's ConsultantFee, or 0 when it is NULL. No matching row gives
    ''' Nothing, which also converts to 0, and a fractional fee is rounded to an Integer.
    ''' </summary>
    Public Function GetDoctorFee(ByVal DoctorID As String) As Integer
        Dim DBConn As New DBConn
        Dim Query As String
        Try
            DBConn.Open()
            Query = "Select ISNULL(ConsultantFee, 0) ConsultantFee From Staff Where StaffID= " & " " & DoctorID
            Dim value As Object = DBConn.ExecuteScalar(Query)
            Return CType(value, Integer)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Checks only top-level rows, which FillVerticalGrid makes category rows, so it tells whether
    ''' a category of that name already exists.
    ''' </summary>
    Public Function VerticalGridRowExists(ByRef VGridControlDetails As DevExpress.XtraVerticalGrid.VGridControl, ByVal RowName As String)
        For Each category As DevExpress.XtraVerticalGrid.Rows.CategoryRow In VGridControlDetails.Rows
            If category.Name = RowName Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Returns True when the table holds a row whose bracketed column equals DBKeyValue as quoted
    ''' text. It returns False when nothing comes back, and also after a failure.
    ''' </summary>
    Public Function RowExists(ByVal DBTableName As String, ByVal DBColumnName As String, ByVal DBKeyValue As String) As Boolean
        Dim DBConn As New DBConn
        Try
            DBConn.Open()
            Dim value As Object = DBConn.ExecuteScalar("Select [" & DBColumnName & "] From " & DBTableName & " Where [" & DBColumnName & "] = '" & Replace(DBKeyValue, "'", "''") & "'")
            If value IsNot Nothing Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns True when a different StaffID already has this UserName. StaffID is pasted without
    ''' quotes, so it must be numeric text.
    ''' </summary>
    Public Function UserNameExists(ByVal UserName As String, ByVal StaffID As String) As Boolean
        Dim DBConn As New DBConn
        Try
            DBConn.Open()
            Dim value As Object = DBConn.ExecuteScalar("Select UserName From Staff Where UserName = '" & Replace(UserName, "'", "''") & "' And StaffID <> " & StaffID)
            If value IsNot Nothing Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Function
#Region " Patient History functions"
    ''' <summary>
    ''' Member names are stored as the HistoryType text through Enum.GetName, so renaming a member
    ''' stops lookups of rows saved under the old name.
    ''' </summary>
    Public Enum HistryTypes
        Medical
        Surgical
        O_G
        Other
        Previous_Medicine
        General_Allergy
        Food_Allergy
        Dust_Allergy
    End Enum
    ''' <summary>
    ''' Updates the patient's history row for this type when one exists and inserts one otherwise,
    ''' stamping the current time and LoginedStaffID. The command text comes from cmd, and MRN is
    ''' pasted without quotes.
    ''' </summary>
    Public Sub UpdatePatientHistory(ByVal MRN As String, ByVal HistoryType As HistryTypes, ByVal HistoryDetail As String)
        Dim DBConn As New DBConn
        Try
            DBConn.Open()
            Dim value As Object = DBConn.ExecuteScalar("Select 1 From PatientHistory Where MRN = " & MRN & " And HistoryType='" & [Enum].GetName(GetType(HistryTypes), HistoryType) & "'")
            If value IsNot Nothing Then
                DBConn.ExecuteNonQuery(cmd.GetCommand_PatientHistory_Update(MRN, [Enum].GetName(GetType(HistryTypes), HistoryType), HistoryDetail, Now, LoginedStaffID), True)
            Else
                DBConn.ExecuteNonQuery(cmd.GetCommand_PatientHistory_Insert(MRN, [Enum].GetName(GetType(HistryTypes), HistoryType), HistoryDetail, Now, LoginedStaffID), True)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Reads the detail saved by UpdatePatientHistory under the same enum-name key, or returns an
    ''' empty string when there is none.
    ''' </summary>
    Public Function GetPatientHistory(ByVal MRN As String, ByVal HistoryType As HistryTypes) As String
        Dim DBConn As New DBConn
        Try
            DBConn.Open()
            Dim value As Object = DBConn.ExecuteScalar("Select HistoryDetail From PatientHistory Where MRN = " & MRN & " And HistoryType='" & [Enum].GetName(GetType(HistryTypes), HistoryType) & "'")
            If value Is Nothing Then
                Return String.Empty
            Else
                Return CType(value, String)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns the visit's ProvincialDiagnosis, or an empty string when no Diagnosis row exists;
    ''' GetFinalDiagnosis reads the other column of the same row.
    ''' </summary>
    Public Function GetProvincialDiagnosis(ByVal VisitID As String) As String
        Dim DBConn As New DBConn
        Try
            DBConn.Open()
            Dim value As Object = DBConn.ExecuteScalar("Select ProvincialDiagnosis From Diagnosis Where VisitID = " & VisitID)
            If value Is Nothing Then
                Return String.Empty
            Else
                Return CType(value, String)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Function
    Public Function GetFinalDiagnosis(ByVal VisitID As String) As String
        Dim DBConn As New DBConn
        Try
            DBConn.Open()
            Dim value As Object = DBConn.ExecuteScalar("Select FinalDiagnosis From Diagnosis Where VisitID = " & VisitID)
            If value Is Nothing Then
                Return String.Empty
            Else
                Return CType(value, String)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns the visit's notes from PatientNotes, or an empty string when none are saved.
    ''' </summary>
    Public Function GetVisitNotes(ByVal VisitID As String) As String
        Dim DBConn As New DBConn
        Try
            DBConn.Open()
            Dim value As Object = DBConn.ExecuteScalar("Select Notes From PatientNotes Where VisitID = " & VisitID)
            If value Is Nothing Then
                Return String.Empty
            Else
                Return CType(value, String)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Follows the same update-or-insert pattern as UpdatePatientHistory, keyed by VisitID alone
    ''' and writing both diagnoses together.
    ''' </summary>
    Public Sub UpdateDiagnosis(ByVal VisitID As String, ByVal MRN As String, ByVal ProvincialDiagnosis As String, ByVal FinalDiagnosis As String)
        Dim DBConn As New DBConn
        Try
            DBConn.Open()
            Dim value As Object = DBConn.ExecuteScalar("Select 1 From Diagnosis Where VisitID = " & VisitID)
            If value IsNot Nothing Then
                DBConn.ExecuteNonQuery(cmd.GetCommand_Diagnosis_Update(VisitID, MRN, ProvincialDiagnosis, FinalDiagnosis), True)
            Else
                DBConn.ExecuteNonQuery(cmd.GetCommand_Diagnosis_Insert(VisitID, MRN, ProvincialDiagnosis, FinalDiagnosis), True)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Updates or inserts the visit's notes, keyed by VisitID.
    ''' </summary>
    Public Sub UpdateVisitNotes(ByVal VisitID As String, ByVal MRN As String, ByVal Notes As String)
        Dim DBConn As New DBConn
        Try
            DBConn.Open()
            Dim value As Object = DBConn.ExecuteScalar("Select 1 From PatientNotes Where VisitID = " & VisitID)
            If value IsNot Nothing Then
                DBConn.ExecuteNonQuery(cmd.GetCommand_PatientNotes_Update(VisitID, MRN, Notes), True)
            Else
                DBConn.ExecuteNonQuery(cmd.GetCommand_PatientNotes_Insert(VisitID, MRN, Notes), True)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Despite its name, returns the next ID, the highest value plus one: a highest value of 41
    ''' gives 42, and an empty table gives 1.
    ''' </summary>
    Public Function GetMaxID(ByVal DBTableName As String, ByVal DBColumnName As String) As Long
        Dim DBConn As New DBConn
        Try
            DBConn.Open()
            Return CType(DBConn.ExecuteScalar("Select ISNULL(Max(" & DBColumnName & "), 0)+1 From " & DBTableName), Long)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns the next Customers code as the highest plus one, or 1 for an empty table; the
    ''' Supplier, Product and Employee versions below do the same on their tables.
    ''' </summary>
    Public Function GetNewCustomerID() As Long
        Dim DBConn As New DBConn
        Try
            DBConn.Open()
            Return DBConn.ExecuteScalar("Select case when Max(Code) is null then 1 else Max(Code)+1 end From Customers")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Function
    Public Function GetNewSupplierID() As Long
        Dim DBConn As New DBConn
        Try
            DBConn.Open()
            Return DBConn.ExecuteScalar("Select case when Max(Code) is null then 1 else Max(Code)+1 end From Suppliers")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Function
    Public Function GetNewProductID() As Long
        Dim DBConn As New DBConn
        Try
            DBConn.Open()
            Return DBConn.ExecuteScalar("Select case when Max(Code) is null then 1 else Max(Code)+1 end From ProductsManager")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Function
    Public Function GetNewEmployeeID() As Long
        Dim DBConn As New DBConn
        Try
            DBConn.Open()
            Return DBConn.ExecuteScalar("Select case when Max(EmployeeCode) is null then 1 else Max(EmployeeCode)+1 end From EmployeeManager")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Takes two random numbers from 1 to 999999999, pads each to nine digits, joins them and keeps
    ''' the first 11 characters, so only the first two digits of the second number survive; 123 and
    ''' 987654321 give "00000012398". The Static Random is created once and reused, so quick
    ''' successive calls do not share a time-based seed.
    ''' </summary>
    Public Function GetRandomBarcode() As String
        Dim firstNine As String
        Dim secondNine As String
        Static myRand As New Random
        Dim myNum As Integer

        myNum = myRand.Next(1, 1000000000)
        firstNine = myNum.ToString("D9")

        GetRandomBarcode = firstNine

        myNum = myRand.Next(1, 1000000000)
        secondNine = myNum.ToString("D9")

        GetRandomBarcode &= secondNine

        GetRandomBarcode = Left(GetRandomBarcode, 11)

        GetRandomBarcode = GetRandomBarcode

    End Function

End Module
