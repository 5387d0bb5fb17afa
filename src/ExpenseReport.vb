''' <summary>
''' Two button handlers each build a T-SQL query from the form's date pickers, fill a new typed
''' dataset with it through a DBConn, and show any error in a message box. Button1 selects monthly
''' totals and Button2 selects daily entries. Each handler shows LoadingCursor while the query runs,
''' and its Finally block closes the connection and restores the default cursor on both the success
''' and the error path.
''' </summary>
Public Class ExpenseReport
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Cursor = LoadingCursor
        Dim ds As New DSExpense
        Dim DB As New DBConn
        Dim SQL As String = ""
        ' DateName over the fixed year 2000 turns the stored month number into its name, for
        ' example Month 3 becomes '2000-3-01', which gives March.
        SQL = SQL & "Select DateName(month, '2000-' + cast([Month] as nvarchar)+'-01') As [Month], [Year], Expense, Amount "
        SQL = SQL & "from MonthlyExpenses "
        ' Both sides are reduced to the first day of a month, so the day of each picker is ignored
        ' and both end months are included. For example, a start picker on the 15th of February
        ' 2020 becomes 2020-2-01.
        SQL = SQL & "Where" & vbTab & " Cast(Cast([Year] as nvarchar)+'-' + Cast([Month] AS nvarchar)+'-01' AS datetime) Between Cast(Cast(" & dtpStartMonth.Value.Year.ToString & " as nvarchar)+'-' + cast(" & dtpStartMonth.Value.Month.ToString() & " as nvarchar)+'-01' as datetime) And Cast(Cast(" & dtpEndMonth.Value.Year.ToString & " as nvarchar)+'-' + cast(" & dtpEndMonth.Value.Month.ToString() & " as nvarchar)+'-01' as datetime)"
        SQL = SQL & " Order By MonthlyExpenses.[Year], MonthlyExpenses.[Month]"
        Try
            DB.Open()
            DB.FillDataSet(ds, "Expenses", SQL)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DB.Close()
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Cursor = LoadingCursor
        Dim ds As New DSDailyExpenses
        Dim DB As New DBConn
        Dim SQL As String = ""
        SQL = SQL & "Select ExpenseDate as Date, Expense, Amount from DailyExpenses "
        ' The upper bound is the day after the end picker, compared with a strict less-than, so
        ' entries dated on the end day still fall inside the range.
        SQL = SQL & " Where ExpenseDate >='" & CStandardDate(dtpStart.Value) & "' And ExpenseDate < '" & CStandardDate(dtpEnd.Value.AddDays(1)) & "'"
        SQL = SQL & " Order By Date"
        Try
            DB.Open()
            DB.FillDataSet(ds, "Expenses", SQL)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DB.Close()
            Cursor = Cursors.Default
        End Try
    End Sub

End Class
