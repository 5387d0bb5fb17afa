' Handles the main MDI window's menu actions: database backup and restore, report and entry
' screens opened as tabs, and two timers. Backup and restore each ask for a path in a file dialog.
' They then either copy the SQL Compact file or run T-SQL through DBConn, show a toast on success
' and a message box on failure. Report buttons build a SQL string, give it and a title to a new
' DevexGridReport, and pass the form to AddFormToTabbedView. The licensing timer compares
' GetTransactionsCount with TrialTransactionsCount and ends the process at the limit, while Timer1
' raises low-stock and expiry alerts.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports System.IO
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient

Partial Public Class MDIMain
    ''' <summary>
    ''' Copies the file at CompactDatabasePath to a user-chosen .sdf path. The suggested name is
    ''' built from the current time parts with no zero padding, so hour 9, minute 7 and second 3 end
    ''' the name with "9-7-3".
    ''' </summary>
    Private Sub BackupCompactDB()
        Dim dlgSave As New SaveFileDialog
        ' The copy below always overwrites, so the dialog's overwrite prompt is the only
        ' confirmation the user gets before an existing backup is replaced.
        dlgSave.OverwritePrompt = True
        dlgSave.Filter = "Backup Files (*.sdf)|*.sdf"
        dlgSave.FileName = "Backup-" & Now.Year.ToString() & "-" & Now.Month.ToString() & "-" & Now.Day.ToString() & " " & Now.Hour.ToString() & "-" & Now.Minute.ToString() & "-" & Now.Second.ToString
        ' Only Cancel stops here; any other dialog result goes on with whatever name the dialog
        ' returned.
        If dlgSave.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

        Dim strFileName As String = dlgSave.FileName
        ' VB's Or evaluates both sides, but comparing Nothing with "" counts as equal and does not
        ' throw, so a Nothing name is caught without an exception.
        If strFileName Is Nothing Or strFileName = "" Then
            MsgBox("Please specify a file name")
            Exit Sub
        Else

            ' The check ignores case, so "Backup.SDF" is kept as it is while "Backup" becomes
            ' "Backup.sdf".
            If strFileName.ToUpper.EndsWith(".SDF") = False Then
                strFileName = strFileName & ".sdf"
            End If
            Try
                ' Overwrite is True, so an existing file at the target is replaced. A locked or
                ' missing source file raises an IO exception, which the Catch shows as a message
                ' box.
                System.IO.File.Copy(CompactDatabasePath, strFileName, True)
                mdlGeneral.ShowMessageToast(Me, "Database Backup Created Successfully.", JellyEntityFormSimple.ToastPosition.ScreenCenter, JellyEntityFormSimple.ToastIcon.Information)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Makes a full BACKUP of the HMS database to a .bak path. SQL Server writes the file itself,
    ''' so the path is resolved on the server machine and must be writable by the server's service
    ''' account.
    ''' </summary>
    Private Sub BackupSQLServerDB()
        Dim dlgSave As New SaveFileDialog
        dlgSave.OverwritePrompt = True
        dlgSave.Filter = "Backup Files (*.bak)|*.bak"
        dlgSave.FileName = "Backup-" & Now.Year.ToString() & "-" & Now.Month.ToString() & "-" & Now.Day.ToString() & " " & Now.Hour.ToString() & "-" & Now.Minute.ToString() & "-" & Now.Second.ToString
        If dlgSave.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

        Dim strFileName As String = dlgSave.FileName
        If strFileName Is Nothing Or strFileName = "" Then
            MsgBox("Please specify a file name")
            Exit Sub
        Else
            If strFileName.ToUpper.EndsWith(".BAK") = False Then
                strFileName = strFileName & ".bak"
            End If
            ' The connection is opened inside Try and closed in Finally, so it is released whether
            ' the backup succeeds or throws.
            Dim db As New DBConn(),
                strSQL As String = ""
            Try

                db.Open()
                ' Single quotes in the path are doubled so it stays one T-SQL literal, e.g.
                ' C:\a'b.bak becomes N'C:\a''b.bak'. INIT overwrites any backup sets already in
                ' that file, and STATS = 10 reports progress every ten percent.
                db.ExecuteNonQuery("BACKUP DATABASE [HMS] TO  DISK = N'" & strFileName.Replace("'", "''") & "' WITH NOFORMAT, INIT,  NAME = N'HMS', SKIP, NOREWIND, NOUNLOAD,  STATS = 10")
                mdlGeneral.ShowMessageToast(Me, "Database Backup Created Successfully.", JellyEntityFormSimple.ToastPosition.ScreenCenter, JellyEntityFormSimple.ToastIcon.Information)
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                db.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Restore dispatches on DatabaseMode: SQLCompact copies a file back, and every other mode runs
    ''' a T-SQL RESTORE.
    ''' </summary>
    Private Sub BarButtonItem29_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemRestoreDatabase.ItemClick
        If mdlGeneral.DatabaseMode = DatabaseModes.SQLCompact Then
            RestoreCompactDatabase()
        Else
            RestoreSQLServerDatabase()
        End If
    End Sub
    ''' <summary>
    ''' Replaces the live compact database wholesale with a chosen .sdf file. No extension is
    ''' appended, because the open dialog returns an existing file's full name.
    ''' </summary>
    Private Sub RestoreCompactDatabase()
        Dim dlgOpen As New OpenFileDialog
        dlgOpen.Filter = "Backup Files (*.sdf)|*.sdf"
        If dlgOpen.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

        Dim strFileName As String = dlgOpen.FileName
        If strFileName Is Nothing Or strFileName = "" Then
            MsgBox("Please specify a file name")
            Exit Sub
        Else

            Try
                ' This is the reverse direction of the backup copy. Overwrite True is required,
                ' since CompactDatabasePath always names the current database file.
                System.IO.File.Copy(strFileName, CompactDatabasePath, True)
                mdlGeneral.ShowMessageToast(Me, "Database Restored Successfully.", JellyEntityFormSimple.ToastPosition.ScreenCenter, JellyEntityFormSimple.ToastIcon.Information)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Restores HMS from a chosen .bak file on the server. Other users are forced off first, and
    ''' access is put back on failure.
    ''' </summary>
    Private Sub RestoreSQLServerDatabase()
        Dim dlgOpen As New OpenFileDialog
        dlgOpen.Filter = "Backup Files (*.bak)|*.bak"
        If dlgOpen.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

        Dim strFileName As String = dlgOpen.FileName
        If strFileName Is Nothing Or strFileName = "" Then
            MsgBox("Please specify a file name")
            Exit Sub
        Else
            Dim db As New DBConn(),
                strSQL As String = ""
            Try

                db.Open()
                ' The batch switches to master because a database cannot be restored while this
                ' connection is using it. SINGLE_USER WITH ROLLBACK IMMEDIATE rolls back other
                ' sessions' open work and disconnects them so RESTORE can get exclusive access.
                ' REPLACE overwrites the existing HMS, and FILE = 1 takes the first backup set in
                ' the file.
                db.ExecuteNonQuery("Use Master" & vbCrLf & _
                    "ALTER DATABASE [HMS] SET SINGLE_USER WITH ROLLBACK IMMEDIATE " & vbCrLf & _
                    "RESTORE DATABASE [HMS] FROM  DISK = N'" & strFileName.Replace("'", "''") & "' WITH  FILE = 1,  NOUNLOAD,  REPLACE,  STATS = 10")
                mdlGeneral.ShowMessageToast(Me, "Database Restored Successfully.", JellyEntityFormSimple.ToastPosition.ScreenCenter, JellyEntityFormSimple.ToastIcon.Information)
            Catch ex As Exception
                MsgBox(ex.Message)
                ' Errors from the reset are swallowed, so the restore error already shown stays
                ' the one the user sees and Finally still closes the connection.
                Try
                    ' Returns HMS to normal access after a failed restore.
                    db.ExecuteNonQuery("Use Master" & vbCrLf & "ALTER DATABASE [HMS] SET MULTI_USER")
                Catch
                End Try
            Finally
                db.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Creates a fresh SalesRegister per click with bReturnsRegister False. The same form class
    ''' serves the returns register in BarButtonItem48.
    ''' </summary>
    Private Sub BarButtonItem30_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem30.ItemClick
        Dim objFrm As New SalesRegister
        objFrm.bReturnsRegister = False
        AddFormToTabbedView(objFrm, objFrm.Text)
    End Sub

    Private Sub BarButtonItem31_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem31.ItemClick
        If BusinessType = BusinessTypes.GeneralRetail Then
            ' PurchaseReturn here is the form's VB default instance, not a new object. Repeated
            ' clicks therefore pass the same form, unlike the SalesRegister handlers, which
            ' construct a new one each time.
            AddFormToTabbedView(PurchaseReturn, PurchaseReturn.Text)
        Else
            AddFormToTabbedView(PurchaseReturn, PurchaseReturn.Text)
        End If
    End Sub

    Private Sub BarButtonItem32_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem32.ItemClick
        AddFormToTabbedView(PurchaseRegister, PurchaseRegister.Text)
    End Sub

    Private Sub BarButtonItem35_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem35.ItemClick
        AddFormToTabbedView(FindItem, FindItem.Text)
    End Sub

    Private Sub BarButtonItem36_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemPrintLabels.ItemClick
        AddFormToTabbedView(PrintBarcodes, PrintBarcodes.Text)
    End Sub
    Private Sub BarButtonItem37_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem37.ItemClick
        AddFormToTabbedView(BillExpenses, BillExpenses.Text)
    End Sub

    Private Sub BarButtonItem33_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem33.ItemClick
        AddFormToTabbedView(Recovery, Recovery.Text)
    End Sub

    ''' <summary>
    ''' Same form class as the sales register, switched to returns mode. The tab caption is passed
    ''' explicitly instead of taken from objFrm.Text, so it reads "Sales Returns Register".
    ''' </summary>
    Private Sub BarButtonItem48_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem48.ItemClick
        Dim objFrm As New SalesRegister()
        objFrm.bReturnsRegister = True
        AddFormToTabbedView(objFrm, "Sales Returns Register")
    End Sub

    Private Sub BarButtonItem34_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem34.ItemClick
        AddFormToTabbedView(Payments, Payments.Text)
    End Sub

    Private Sub BarButtonItem43_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem43.ItemClick
        AddFormToTabbedView(LowStockReport, LowStockReport.Text)
    End Sub

    Private Sub BarButtonItem44_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem44.ItemClick
        AddFormToTabbedView(ExpiryReport, ExpiryReport.Text)
    End Sub

    Private Sub BarButtonItem45_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem45.ItemClick
        AddFormToTabbedView(InventoryReport, InventoryReport.Text)
    End Sub

    ''' <summary>
    ''' Daily revenue with expenses subtracted per day. The innermost query makes one row per sale,
    ''' the middle one sums those rows per calendar day, and the outer one attaches that day's
    ''' DailyExpenses total.
    ''' </summary>
    Private Sub BarButtonItem38_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem38.ItemClick
        Dim objForm As New DevexGridReport(),
            strQuery As String = ""

        ' Cast turns the yyyy-mm-dd text back into a datetime so the grid treats the column as a
        ' date. A missing expense becomes 0, so a day with TotalAmount 500, Profit 120 and
        ' expenses 30 gives NetProfit 90 and NetCash 470.
        strQuery &= "Select Cast(DateName as datetime) as [Date], SubTotal, Discount, TotalAmount, Investment, case when Expense is null then 0 else Expense end as [Daily Expense], Profit-(case when Expense is null then 0 else Expense end) as NetProfit, TotalAmount-(case when Expense is null then 0 else Expense end) as NetCash From"
        strQuery &= "("
        ' Style 120 formats SaleDate as yyyy-mm-dd hh:mi:ss, and characters 1 to 10 keep only the
        ' date part, so sales at different times on one day group together.
        strQuery &= "Select substring(convert(nvarchar, SaleDate, 120),1, 10) as DateName, SUM(SubTotal) SubTotal, SUM(Discount) As Discount, SUM(TotalAmount) As TotalAmount, SUM(Investment) AS Investment, SUM(Profit) AS Profit From ("
        ' The join repeats the sale header once per detail line, so Max takes the header value
        ' once instead of summing it. For a sale with SubTotal 100, Discount 10 and two lines with
        ' profit 15 and 20, this gives SubTotal 100 and Profit 25.
        strQuery &= "Select NS.SaleID, SaleDate, Max(NS.SubTotal) As SubTotal, Max(NS.Discount) As Discount, Max(NS.TotalAmount) As TotalAmount, SUM(NSD.Investment) AS Investment, SUM(NSD.Profit)-Max(NS.Discount) AS Profit "
        strQuery &= "From [Sales] NS Inner Join [SalesDetail] NSD ON NS.SaleID=NSD.SaleID "
        strQuery &= "Group By NS.SaleID, SaleDate"
        strQuery &= ") T Group By substring(convert(nvarchar, SaleDate, 120),1, 10)"
        ' Revenue is the left side of the join, so a day that has expenses but no sales does not
        ' appear in the report.
        strQuery &= ") Revenue Left Join "
        strQuery &= "("
        strQuery &= "Select ExpenseDate, SUM(Amount) as Expense from DailyExpenses "
        strQuery &= "Group By ExpenseDate"
        strQuery &= ") Expense on Expense.ExpenseDate=Revenue.DateName"

        objForm.Query = strQuery
        objForm.Title = "Daily Revenue Report"
        AddFormToTabbedView(objForm, objForm.Title)
    End Sub

    ''' <summary>
    ''' Monthly revenue. Each month's profit and cash are reduced by both its summed DailyExpenses
    ''' and its MonthlyExpenses rows. For example, Profit 1000 with daily expenses 40 and a monthly
    ''' expense of 200 gives Expense 240 and NetProfit 760.
    ''' </summary>
    Private Sub BarButtonItem39_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem39.ItemClick
        Dim objForm As New DevexGridReport(),
           strQuery As String = ""

        strQuery &= "Select DateName, SubTotal, Discount, TotalAmount, Investment, (case when Expense.expense is null then 0 else Expense.expense end) + (case when MonthlyExpense.Expense is null then 0 else Monthlyexpense.Expense end) Expense, Profit-((case when Expense.expense is null then 0 else Expense.expense end) + (case when MonthlyExpense.Expense is null then 0 else Monthlyexpense.Expense end)) as NetProfit, TotalAmount-((case when Expense.expense is null then 0 else Expense.expense end) + (case when MonthlyExpense.Expense is null then 0 else Monthlyexpense.Expense end)) as NetCash From "
        strQuery &= "("
        ' The numeric month and the year are kept alongside the display text DateName because the
        ' two expense joins match on Month and Year, not on the text.
        strQuery &= "Select datepart(month,SaleDate) Month, datename(year,SaleDate) Year, datename(month,SaleDate)+'-'+datename(year,SaleDate) as DateName, SUM(SubTotal) SubTotal, SUM(Discount) As Discount, SUM(TotalAmount) As TotalAmount, SUM(Investment) AS Investment, SUM(Profit) AS Profit From ("
        strQuery &= "Select NS.SaleID, SaleDate, Max(NS.SubTotal) As SubTotal, Max(NS.Discount) As Discount, Max(NS.TotalAmount) As TotalAmount, SUM(NSD.Investment) AS Investment, SUM(NSD.Profit)-Max(NS.Discount) AS Profit "
        strQuery &= "From [Sales] NS Inner Join [SalesDetail] NSD ON NS.SaleID=NSD.SaleID "
        strQuery &= "Group By NS.SaleID, SaleDate "
        ' The grouping repeats every non-aggregated select expression, so each month-year pair
        ' gives exactly one Revenue row.
        strQuery &= ") T Group By datename(year,SaleDate), datepart(month,SaleDate), datename(month,SaleDate)+'-'+datename(year,SaleDate) "
        strQuery &= ") Revenue Left Join "
        strQuery &= "("
        strQuery &= "Select datepart(month,ExpenseDate) Month, datename(year,ExpenseDate) Year, SUM(Amount) as Expense from DailyExpenses "
        strQuery &= "Group By datepart(month,ExpenseDate), datename(year,ExpenseDate)"
        strQuery &= ") Expense on Expense.Month=Revenue.Month and Expense.Year=Revenue.Year Left Join "
        strQuery &= "("
        strQuery &= "Select Month, [Year], SUM(Amount) as Expense "
        strQuery &= "from MonthlyExpenses "
        strQuery &= "Group By Month, [Year]"
        strQuery &= ") MonthlyExpense ON MonthlyExpense.Month=Revenue.Month and MonthlyExpense.Year=Revenue.Year"

        objForm.Query = strQuery
        objForm.Title = "Monthly Revenue Report"
        AddFormToTabbedView(objForm, objForm.Title)
    End Sub

    ''' <summary>
    ''' Yearly version of the same calculation. Sales and both expense sources are summed per
    ''' datename year, joined on Year, and ordered by it.
    ''' </summary>
    Private Sub BarButtonItem40_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem40.ItemClick
        Dim objForm As New DevexGridReport(),
           strQuery As String = ""

        strQuery &= "Select Revenue.Year, SubTotal, Discount, TotalAmount, Investment, (case when Expense.expense is null then 0 else Expense.expense end) + (case when MonthlyExpense.Expense is null then 0 else Monthlyexpense.Expense end) Expense, Profit-((case when Expense.expense is null then 0 else Expense.expense end) + (case when MonthlyExpense.Expense is null then 0 else Monthlyexpense.Expense end)) as NetProfit, TotalAmount-((case when Expense.expense is null then 0 else Expense.expense end) + (case when MonthlyExpense.Expense is null then 0 else Monthlyexpense.Expense end)) as NetCash From "
        strQuery &= "("
        strQuery &= "Select datename(year,SaleDate) Year, SUM(SubTotal) SubTotal, SUM(Discount) As Discount, SUM(TotalAmount) As TotalAmount, SUM(Investment) AS Investment, SUM(Profit) AS Profit From ("
        strQuery &= "Select NS.SaleID, SaleDate, Max(NS.SubTotal) As SubTotal, Max(NS.Discount) As Discount, Max(NS.TotalAmount) As TotalAmount, SUM(NSD.Investment) AS Investment, SUM(NSD.Profit)-Max(NS.Discount) AS Profit "
        strQuery &= "From [Sales] NS Inner Join [SalesDetail] NSD ON NS.SaleID=NSD.SaleID "
        strQuery &= "Group By NS.SaleID, SaleDate "
        strQuery &= ") T Group By datename(year,SaleDate) "
        strQuery &= ") Revenue Left Join "
        strQuery &= "("
        strQuery &= "Select datename(year,ExpenseDate) Year, SUM(Amount) as Expense from DailyExpenses "
        strQuery &= "Group By datename(year,ExpenseDate)"
        strQuery &= ") Expense on Expense.Year=Revenue.Year Left Join "
        strQuery &= "("
        strQuery &= "Select [Year], SUM(Amount) as Expense "
        strQuery &= "from MonthlyExpenses "
        strQuery &= "Group By [Year]"
        strQuery &= ") MonthlyExpense ON MonthlyExpense.Year=Revenue.Year Order By Revenue.Year "

        objForm.Query = strQuery
        objForm.Title = "Yearly Revenue Report"
        AddFormToTabbedView(objForm, objForm.Title)
    End Sub

    ''' <summary>
    ''' Lists every DailyExpenses row in date order without any aggregation.
    ''' </summary>
    Private Sub BarButtonItem46_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem46.ItemClick
        Dim objForm As New DevexGridReport(),
           strQuery As String = ""
        strQuery = "Select ExpenseDate as Date, Expense, Amount from DailyExpenses Order By Date "

        objForm.Query = strQuery
        objForm.Title = "Daily Expense Report"
        AddFormToTabbedView(objForm, objForm.Title)
    End Sub

    Private Sub BarButtonItem47_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem47.ItemClick
        Dim objForm As New DevexGridReport(),
           strQuery As String = ""

        ' MonthlyExpenses stores the month as a number, so a throwaway date in year 2000 is built
        ' only to get its month name: Month 3 gives '2000-3-01', which becomes the name of the
        ' third month.
        strQuery &= "Select DateName(month, '2000-' + cast([Month] as nvarchar)+'-01') As [Month], [Year], Expense, Amount "
        strQuery &= "from MonthlyExpenses "
        ' Sorting uses the stored numeric Month, not the display name, so months appear in
        ' calendar order rather than alphabetically.
        strQuery &= " Order By MonthlyExpenses.[Year], MonthlyExpenses.[Month]"

        objForm.Query = strQuery
        objForm.Title = "Monthly Expense Report"
        AddFormToTabbedView(objForm, objForm.Title)
    End Sub

    Private Sub BarButtonItem41_ItemClick_1(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem41.ItemClick
        Dim objForm As New DevexGridReport(),
           strQuery As String = ""
        ' Shows each customer's Balance unchanged, labelled as the amount receivable.
        strQuery &= "Select Name, Balance as [Balance (Receivables)] From Customers Order By Name "

        objForm.Query = strQuery
        objForm.Title = "Customer Balance Report"
        AddFormToTabbedView(objForm, objForm.Title)
    End Sub

    Private Sub BarButtonItem42_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem42.ItemClick
        Dim objForm As New DevexGridReport(),
           strQuery As String = ""
        ' Balance is negated for display, so a stored value of -500 appears as 500 under Payables
        ' and a stored 500 appears as -500.
        strQuery &= "Select Name, -1 * Balance as [Balance (Payables)] From Suppliers Order By Name "

        objForm.Query = strQuery
        objForm.Title = "Supplier Balance Report"
        AddFormToTabbedView(objForm, objForm.Title)
    End Sub
#Region "SYSTEM REGISTRY"
    ''' <summary>
    ''' Each tick first assumes the full version and hides the status item. Only when the registry
    ''' check fails does it show the trial status and count transactions. Any exception, including
    ''' one from the licensing library, shows its message and ends the process.
    ''' </summary>
    Private Sub TimerLicensing_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerLicensing.Tick
        Dim strLicense As String = ""
        Dim strText As String = String.Empty
        Dim strCaption As String = String.Empty
        Try
            strLicense = "Final Version"
            siStatus.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            If Not Licensing.Library.VerifyLicensingThruRegistery() Then
                strLicense = "Trial Version"
                siStatus.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Dim intTransactionsCount As Integer = GetTransactionsCount()
                ' Remaining is the limit minus the current count, so with a limit of 100 and 97
                ' transactions the caption says 3 remain. Once the count reaches the limit, the
                ' process exits right after this caption is set.
                siStatus.Caption = "Trial version only supports " & TrialTransactionsCount.ToString() & " transactions at max. Only " & (TrialTransactionsCount - intTransactionsCount).ToString() & " transaction remaining. Please consider purchasing the software."
                If intTransactionsCount >= TrialTransactionsCount Then
                    ' The timer is disabled before the message form is shown, so no further tick
                    ' can run the check again while the user reads it.
                    TimerLicensing.Enabled = False
                    ShowTrialMessageForm("Trial period is over!", "Melderex Licensing Error", Licensing.Library.GetFingerPrintForThisPC())
                    ' Exit(0) ends the whole process immediately. No form close events are raised,
                    ' so nothing on the MDI window gets a chance to save.
                    Environment.Exit(0)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Environment.Exit(0)
        End Try

    End Sub

    ''' <summary>
    ''' Runs the two checks independently on each tick, so one tick can raise both alerts. Each
    ''' MsgBox blocks until it is dismissed before its report is shown.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As System.EventArgs) Handles Timer1.Tick
        If CheckForLowStock() > 0 Then
            MsgBox("Low Stock Alert!!!", MsgBoxStyle.Information, "Low Stock Alert!!!")
            ' LoadingCursor is shown only while the report form is loading and showing, then the
            ' default cursor is restored.
            Me.Cursor = LoadingCursor
            ' MdiParent is set before Show so the report opens inside the main window rather than
            ' as a separate top-level window. TopMost keeps it above the other children.
            LowStockReport.MdiParent = Me
            LowStockReport.TopMost = True
            LowStockReport.Show()
            LowStockReport.Activate()
            Me.Cursor = Cursors.Default
        End If
        If CheckForExpiry() > 0 Then
            MsgBox("Expiry Items Alert!!!", MsgBoxStyle.Information, "Expiry Items Alert!!!")
            Me.Cursor = LoadingCursor
            ExpiryReport.MdiParent = Me
            ExpiryReport.TopMost = True
            ExpiryReport.Show()
            ExpiryReport.Activate()
            Me.Cursor = Cursors.Default
        End If
    End Sub
    

#End Region

    Private Sub BarButtonItem49_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem49.ItemClick
        AddFormToTabbedView(HelpTutorial, HelpTutorial.Text)
    End Sub

    Private Sub BarButtonItem28_ItemClick_1(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem28.ItemClick
        ' The About action reuses the trial message form and passes it this PC's fingerprint from
        ' the licensing library.
        ShowTrialMessageForm("All rights reserved!", "About Melderex", Licensing.Library.GetFingerPrintForThisPC())
    End Sub

    Private Sub BarButtonItem29_ItemClick_1(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem29.ItemClick
        AddFormToTabbedView(EmployeeManager, EmployeeManager.Text)
    End Sub

    Private Sub BarButtonItem36_ItemClick_1(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem36.ItemClick
        AddFormToTabbedView(ViewAccounts, ViewAccounts.Text)
    End Sub

    Private Sub BarButtonItem50_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem50.ItemClick
        AddFormToTabbedView(TransferCash, TransferCash.Text)
    End Sub

    ''' <summary>
    ''' Limits the view to the PettyCash and BankCash accounts. Rows where both debitamount and
    ''' creditamount are zero or less are skipped.
    ''' </summary>
    Private Sub BarButtonItem51_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem51.ItemClick
        Dim objForm As New DevexGridReport(),
            strQuery As String = ""
        strQuery &= "Select * From Transactions Where Account in ('PettyCash', 'BankCash') and (debitamount > 0 or creditamount > 0) Order By TransDate"

        objForm.Query = strQuery
        objForm.Title = "View Transactions"
        AddFormToTabbedView(objForm, objForm.Title)
    End Sub

    Private Sub BarButtonItem1_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        ' Mode "History" opens the form in patient history mode. BarButtonItem2 opens the same
        ' class in "homepage" mode.
        Dim objFrm As New PatientHistory
        objFrm.Mode = "History"
        AddFormToTabbedView(objFrm, objFrm.Text)
    End Sub

    Private Sub BarButtonItem2_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem2.ItemClick
        Dim objFrm As New PatientHistory
        ' Load renames the form to "Doctor Home Page" in this mode, so the tab gets that caption.
        objFrm.Mode = "homepage"
        AddFormToTabbedView(objFrm, "Doctor Home Page")
    End Sub

    Private Sub BarButtonItem3_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem3.ItemClick
        ShowTokensTab()
    End Sub

    ''' <summary>
    ''' Builds a Patients editor on JellyEntityFormSimple keyed on MRN. Each JellyEntityClass entry
    ''' describes one column, and the list reaches the form through EntityList before it is added as
    ''' a tab.
    ''' </summary>
    Private Sub BarButtonItem4_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem4.ItemClick
        Dim objfrm As New JellyEntityFormSimple
        Dim jecList As New List(Of JellyEntityClass)
        objfrm.Title = "Patients"
        objfrm.DBTableName = "Patients"
        objfrm.DBKeyColumnName = "MRN"

        ' MRN is both the key column and the first field. It is validated as numeric and passes
        ' "MaxID" in the position where the later fields pass values such as "Years", "Male" or 0.
        jecList.Add(New JellyEntityClass("Default", "MRN", "MRN", JellyEntityClass.JellyValidationRules.IsNumeric, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBox, "MaxID", False))
        jecList.Add(New JellyEntityClass("Default", "Name", "Name", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBox, String.Empty, False))
        jecList.Add(New JellyEntityClass("Default", "CNIC", "CNIC", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBox, String.Empty, False))
        jecList.Add(New JellyEntityClass("Default", "Phone", "Phone", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBox, String.Empty, False))
        ' Age is the only Spin control here and is validated as a number greater than zero, so a 0
        ' left in that position would not pass validation.
        jecList.Add(New JellyEntityClass("Default", "Age", "Age", JellyEntityClass.JellyValidationRules.IsNumericGreatherThanZero, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.Spin, 0, False))
        jecList.Add(New JellyEntityClass("Default", "AgeUnit", "Age Unit", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBox, "Years", False))
        jecList.Add(New JellyEntityClass("Default", "Sex", "Sex", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBox, "Male", False))
        ' IsActive is the only Patients field set to Hide, with True passed in the value position.
        jecList.Add(New JellyEntityClass("Default", "IsActive", "Active", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Hide, JellyEntityClass.JellyControlTypes.CheckBox, True, False))

        objfrm.EntityList = jecList
        AddFormToTabbedView(objfrm, objfrm.Title)
    End Sub

    ''' <summary>
    ''' Same JellyEntityFormSimple setup as Patients, applied to the HospitalInfo table with ID as
    ''' its key column.
    ''' </summary>
    Private Sub BarButtonItem5_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem5.ItemClick
        Dim objfrm As New JellyEntityFormSimple
        Dim jecList As New List(Of JellyEntityClass)
        objfrm.Title = "Hospital Info"
        objfrm.DBTableName = "HospitalInfo"
        ' HospitalInfo holds one row, edited in place: New and Delete are off for it.
        objfrm.DBKeyColumnName = "ID"

        ' ID passes "MaxID" in the same way MRN does for Patients.
        jecList.Add(New JellyEntityClass("Default", "ID", "ID", JellyEntityClass.JellyValidationRules.IsNumeric, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBox, "MaxID", False))
        jecList.Add(New JellyEntityClass("Default", "Name", "Name", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBox, String.Empty, False))
        jecList.Add(New JellyEntityClass("Default", "Address", "Address", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBox, String.Empty, False))
        jecList.Add(New JellyEntityClass("Default", "Phone", "Phone", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBox, String.Empty, False))
        jecList.Add(New JellyEntityClass("Default", "IsActive", "Active", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Hide, JellyEntityClass.JellyControlTypes.CheckBox, True, False))

        objfrm.EntityList = jecList
        AddFormToTabbedView(objfrm, objfrm.Title)
    End Sub

    ''' <summary>
    ''' Designations is shown modally with ShowDialog instead of as a tab, so the main window stays
    ''' blocked until it is closed.
    ''' </summary>
    Private Sub BarButtonItem6_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem6.ItemClick
        Designations.ShowDialog()
    End Sub
End Class
