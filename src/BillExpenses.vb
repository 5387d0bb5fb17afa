' Records bill expenses, either monthly or daily, against the account selected in cmbAccounts.
' Categories come from the MonthlyExpenseTypes and DailyExpenseTypes tables and fill the two combo
' boxes. The add buttons validate one entry and append it as a row in dgvMonthly or dgvDaily. The
' save buttons write every row of one grid inside a single DBConn transaction. Each row gets an
' expense insert, a transactions-table record and a deduction from the account's AccountValue.
Imports System.Data.SqlServerCe

Public Class BillExpenses

    ''' <summary>
    ''' Refreshing after ShowDialog returns makes categories added or removed in the editor show up
    ''' without reopening this form.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click

        DailyExpenseTypes.ShowDialog()

        Call PopulateDailyCategories()

    End Sub

    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click

        MonthlyExpenseTypes.ShowDialog()

        Call PopulateMonthlyCategories()

    End Sub

    ''' <summary>
    ''' Clearing first keeps repeated refreshes from duplicating entries. If the query fails, the
    ''' error is shown and the list keeps whatever rows were read before the failure.
    ''' </summary>
    Private Sub PopulateMonthlyCategories()

        cmbMonthlyExpenseType.Items.Clear()

        cmbMonthlyExpenseType.Sorted = True

        Dim objDBConn As New DBConn

        Dim objSqlReader As SqlCeDataReader

        Try

            objDBConn.Open()

            objSqlReader = objDBConn.ExecuteReader("Select Category From MonthlyExpenseTypes Order By Category")

            While objSqlReader.Read

                cmbMonthlyExpenseType.Items.Add(objSqlReader.Item("Category"))

            End While

            objSqlReader.Close()

        Catch ex As Exception

            MsgBox(ex.Message)

        Finally

            objDBConn.Close()

        End Try

    End Sub

    Private Sub PopulateDailyCategories()

        cmbDailyExpenseType.Items.Clear()

        cmbDailyExpenseType.Sorted = True

        Dim objDBConn As New DBConn

        Dim objSqlReader As SqlCeDataReader

        Try

            objDBConn.Open()

            objSqlReader = objDBConn.ExecuteReader("Select Category From DailyExpenseTypes Order By Category")

            While objSqlReader.Read

                cmbDailyExpenseType.Items.Add(objSqlReader.Item("Category"))

            End While

            objSqlReader.Close()

        Catch ex As Exception

            MsgBox(ex.Message)

        Finally

            objDBConn.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Turns a grid amount, stored as typed text, into a SQL number literal. CDec parses with the
    ''' current culture and the invariant format always writes '.' as the separator, so "1234.50" in
    ''' en-US becomes "1234.50". Text that cannot be converted throws, and the save handlers' Catch
    ''' then rolls back the whole batch.
    ''' </summary>
    Private Function AmountLiteral(ByVal value As Object) As String

        Return CDec(value).ToString(System.Globalization.CultureInfo.InvariantCulture)

    End Function

    Private Sub BillExpenses_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The save handlers read cells by these column names, so renaming a column here breaks
        ' them.
        dgvMonthly.Columns.Add("Expense Type", "Expense Type")
        dgvMonthly.Columns.Add("Amount", "Amount")

        dgvDaily.Columns.Add("Expense Type", "Expense Type")
        dgvDaily.Columns.Add("Amount", "Amount")

        Call PopulateDailyCategories()
        Call PopulateMonthlyCategories()

        ' Requires cmbAccounts to already hold at least one item, otherwise the assignment throws.
        ' Disabling the combo then fixes the account to that first entry.
        cmbAccounts.SelectedIndex = 0
        cmbAccounts.Enabled = False

    End Sub

    ''' <summary>
    ''' Type selects which pair of controls to check: "M" for monthly, "D" for daily, and any other
    ''' character returns True unchecked. Each check stops at the first failure and moves focus to
    ''' the offending control.
    ''' </summary>
    Function ValidateControls(ByVal Type As Char) As Boolean

        Dim objDBConn As New DBConn

        If Type = "M" And txtMonthlyExpense.Text = "" Then
            MsgBox("Please enter Expense Amount")
            txtMonthlyExpense.Focus()
            Return False
        ElseIf Type = "M" And Not IsNumeric(txtMonthlyExpense.Text) Then
            MsgBox("Please enter a valid Expense Amount")
            txtMonthlyExpense.Focus()
            Return False
        ElseIf Type = "M" And cmbMonthlyExpenseType.SelectedIndex = -1 Then
            MsgBox("Please select Expense Type")
            cmbMonthlyExpenseType.Focus()
            Return False
        End If

        If Type = "D" And txtDailyExpense.Text = "" Then
            MsgBox("Please enter Expense Amount")
            txtDailyExpense.Focus()
            Return False
        ElseIf Type = "D" And Not IsNumeric(txtDailyExpense.Text) Then
            MsgBox("Please enter a valid Expense Amount")
            txtDailyExpense.Focus()
            Return False
        ElseIf Type = "D" And cmbDailyExpenseType.SelectedIndex = -1 Then
            MsgBox("Please select Expense Type")
            cmbDailyExpenseType.Focus()
            Return False

        End If

        Return True

    End Function

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click

        If ValidateControls("M") = False Then
            Exit Sub
        End If

        ' The amount is stored as the raw text that passed IsNumeric. Conversion to a number is
        ' deferred to AmountLiteral at save time.
        dgvMonthly.Rows.Add(cmbMonthlyExpenseType.SelectedItem, txtMonthlyExpense.Text)

        txtMonthlyExpense.Text = String.Empty
        ' Resetting to -1 means the next add fails validation until a category is chosen again.
        cmbMonthlyExpenseType.SelectedIndex = -1

    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click

        If ValidateControls("D") = False Then
            Exit Sub
        End If

        dgvDaily.Rows.Add(cmbDailyExpenseType.SelectedItem, txtDailyExpense.Text)

        txtDailyExpense.Text = String.Empty
        cmbDailyExpenseType.SelectedIndex = -1

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If cmbAccounts.SelectedIndex = -1 Then

            MsgBox("Please select some account")
            cmbAccounts.Focus()
            Exit Sub

        End If

        ' The amount is stored as the raw text that passed IsNumeric. Conversion to a number is
        ' deferred to AmountLiteral at save time.
        If dgvMonthly.RowCount = 0 Then

            MsgBox("Please enter some expenses first")
            Exit Sub

        End If

        Dim objDBConn As New DBConn
        Dim objDGVRow As DataGridViewRow


        Try

            objDBConn.Open()

            ' All rows share one transaction, so a failure on any row undoes the rows already
            ' written.
            objDBConn.BeginTransaction()

            For cCounter As Integer = 0 To dgvMonthly.Rows.Count - 1

                objDGVRow = dgvMonthly.Rows(cCounter)

                ' Month and year are taken from dtpDaily's value and stored alongside the
                ' formatted date. Single quotes in the category are doubled, so Bob's becomes
                ' Bob''s.
                objDBConn.ExecuteNonQuery("Insert Into MonthlyExpenses Values(" + dtpDaily.Value.Month.ToString + "," + dtpDaily.Value.Year.ToString + ",'" + CStandardDate(dtpDaily.Value) + "','" + objDGVRow.Cells("Expense Type").Value.ToString.Replace("'", "''") + "'," + AmountLiteral(objDGVRow.Cells("Amount").Value) + ")")

                ' Fetched on the same connection inside the transaction, right after the expense
                ' insert, for the matching transactions-table record.
                Dim newTransactionID As Long = GetNewTransactionID(objDBConn)

                objDBConn.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(newTransactionID, Now, cmbAccounts.SelectedItem, GetSourceName(mdlGeneral.Sources.Monthly_Expenses), -1, GetSourceName(mdlGeneral.Sources.Monthly_Expenses), objDGVRow.Cells("Amount").Value, 0), True)

                ' Subtracts in SQL from the stored balance rather than writing a computed value,
                ' so the row's amount is deducted once per executed statement.
                objDBConn.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue-" & AmountLiteral(objDGVRow.Cells("Amount").Value) & " Where AccountName='" + cmbAccounts.SelectedItem + "'")

            Next

            objDBConn.CommitTransaction()

            ' The grids keep their rows after a commit, so pressing save again writes the same
            ' expenses again.
            MsgBox("Monthly Expenses Recorded")

        Catch ex As Exception
            objDBConn.RollbackTransaction()
            MsgBox(ex.Message)
        Finally
            objDBConn.Close()
        End Try

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        If cmbAccounts.SelectedIndex = -1 Then

            MsgBox("Please select some account")
            cmbAccounts.Focus()
            Exit Sub

        End If

        If dgvDaily.RowCount = 0 Then

            MsgBox("Please enter some expenses first")
            Exit Sub

        End If

        Dim objDBConn As New DBConn
        Dim objDGVRow As DataGridViewRow

        Try

            objDBConn.Open()

            objDBConn.BeginTransaction()

            For cCounter As Integer = 0 To dgvDaily.Rows.Count - 1

                objDGVRow = dgvDaily.Rows(cCounter)

                ' Same three-step per-row sequence as the monthly save, but DailyExpenses takes
                ' only the date, category and amount.
                objDBConn.ExecuteNonQuery("Insert Into DailyExpenses Values('" + CStandardDate(dtpDaily.Value) + "','" + objDGVRow.Cells("Expense Type").Value.ToString.Replace("'", "''") + "'," + AmountLiteral(objDGVRow.Cells("Amount").Value) + ")")

                Dim newTransactionID As Long = GetNewTransactionID(objDBConn)

                objDBConn.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(newTransactionID, Now, cmbAccounts.SelectedItem, GetSourceName(mdlGeneral.Sources.Daily_Expenses), -1, GetSourceName(mdlGeneral.Sources.Daily_Expenses), objDGVRow.Cells("Amount").Value, 0), True)

                objDBConn.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue-" & AmountLiteral(objDGVRow.Cells("Amount").Value) & " Where AccountName='" + cmbAccounts.SelectedItem + "'")

            Next

            objDBConn.CommitTransaction()

            MsgBox("Daily Expenses Recorded")

        Catch ex As Exception
            objDBConn.RollbackTransaction()
            MsgBox(ex.Message)
        Finally
            objDBConn.Close()
        End Try

    End Sub

End Class
