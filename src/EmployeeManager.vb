Imports System.Data.SqlServerCe
''' <summary>
''' Form for maintaining employee records in the EmployeeManager table and for posting money moved
''' between an employee and a chosen account. The employee list holds names only, and every later
''' query finds the row by the selected name, so the name acts as the key throughout the form.
''' </summary>
Public Class EmployeeManager

    ''' <summary>
    ''' Shared by the load handler and the selection handler. Each one assigns a fresh reader from
    ''' its own connection and closes it once its loop ends.
    ''' </summary>
    Dim rdr As SqlCeDataReader
    ' What the selected employee's row holds as password (a hash once saved here); an empty password box keeps it.
    Dim StoredPassword As String = ""
    Private Sub TextBox1_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtBalance.TextChanged

    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the list with the names of active employees in alphabetical order and proposes a new
    ''' employee code.
    ''' </summary>
    Private Sub EmployeeManager_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Lets queued window messages be handled before the blocking query runs.
        Application.DoEvents()
        Dim objdb As New DBConn
        Try
            objdb.Open()
            rdr = objdb.ExecuteReader("Select Name From EmployeeManager Where IsActive=1 Order By Name")
            While rdr.Read
                ListEmployees.Items.Add(rdr("Name"))
            End While
            rdr.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            objdb.Close()
        End Try

        ' The code box is filled after the Try block, so a failed list query still leaves a
        ' proposed code for Add.
        txtEmployeeCode.Text = GetNewEmployeeID.ToString
    End Sub

    ''' <summary>
    ''' Checks the required fields in screen order and stops at the first empty one, focusing it so
    ''' the user lands on the problem. It returns True only when all checks pass. Empty money boxes
    ''' are then filled with "0.00" so the CDbl calls in Add and Update have a number to parse.
    ''' </summary>
    Function ValidateControls() As Boolean


        If txtEmployeeCode.Text = "" Then
            MsgBox("Please enter employee code")
            txtEmployeeCode.Focus()
            Return False
        ElseIf txtName.Text = "" Then
            MsgBox("Please enter employee name")
            txtName.Focus()
            Return False
        ElseIf txtLogin.Text = "" Then
            MsgBox("Please enter login name")
            txtLogin.Focus()
            Return False
        ElseIf txtPassword.Text = "" AndAlso StoredPassword = "" Then
            MsgBox("Please enter password")
            txtPassword.Focus()
            Return False
        End If

        ' Only blank boxes are defaulted. Text such as "abc" still passes here and makes CDbl
        ' throw inside the caller's Try, where the message is shown.
        If txtSalary.Text = "" Then txtSalary.Text = "0.00"
        If txtAllowance.Text = "" Then txtAllowance.Text = "0.00"
        If txtBalance.Text = "" Then txtBalance.Text = "0.00"

        Return True

    End Function

    Private Sub chkShow_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkShow.CheckedChanged
        If chkShow.Checked Then
            txtPassword.PasswordChar = ""
        Else
            txtPassword.PasswordChar = "*"
        End If
    End Sub
    ''' <summary>
    ''' Inserts a new employee from the form fields and appends the name to the end of the list. The
    ''' list then stays out of alphabetical order until the form is reloaded.
    ''' </summary>
    Private Sub btnAdd_Click(sender As System.Object, e As System.EventArgs) Handles btnAdd.Click
        If ValidateControls() = False Then Exit Sub

        Dim objdb As New DBConn
        Try
            objdb.Open()


            ' An empty password box stores StoredPassword, the hash of whichever employee was last
            ' loaded; otherwise the typed text is hashed first. Any role other than Admin is saved
            ' as SalesPerson, and txtBalance is not passed at all.
            objdb.ExecuteNonQuery(GetCommand_EmployeeManager_Insert(txtEmployeeCode.Text, txtName.Text, txtLogin.Text, If(txtPassword.Text = "", StoredPassword, HashPassword(txtPassword.Text)), IIf(rdAdmin.Checked, "Admin", "SalesPerson"), txtPhone.Text, txtMobile.Text, txtEmail.Text, txtAddress.Text, txtCity.Text, txtCountry.Text, CDbl(txtSalary.Text), CDbl(txtAllowance.Text), 0, 1, DateTime.Now), True)
            ListEmployees.Items.Add(txtName.Text)

            MsgBox("Employee Added")

        Catch ex As Exception
            ' Duplicate codes or names are recognised only by the start of the exception message.
            ' Every other failure shows its raw message.
            If ex.Message.StartsWith("Violation of PRIMARY KEY") Or ex.Message.StartsWith("Violation of UNIQUE KEY") Then
                MsgBox("Either code or name already exists. Please choose some other.")
            Else
                MsgBox(ex.Message)
            End If
        Finally
            objdb.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Updates the row whose Name equals the selected list entry, not the name in the text box, so
    ''' renaming works: the old name finds the row and the new one is written. txtEmployeeCode and
    ''' txtBalance are not passed, so neither can be changed here.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        If ValidateControls() = False Then Exit Sub

        If ListEmployees.SelectedIndex < 0 Then
            MsgBox("Please select the employee to be updated.")
            Exit Sub
        End If

        Dim objdb As New DBConn
        Try
            objdb.Open()


            objdb.ExecuteNonQuery(GetCommand_EmployeeManager_Update(ListEmployees.SelectedItem, txtName.Text, txtLogin.Text, If(txtPassword.Text = "", StoredPassword, HashPassword(txtPassword.Text)), IIf(rdAdmin.Checked, "Admin", "SalesPerson"), txtPhone.Text, txtMobile.Text, txtEmail.Text, txtAddress.Text, txtCity.Text, txtCountry.Text, CDbl(txtSalary.Text), CDbl(txtAllowance.Text), DateTime.Now), True)

            ' After a rename, the list entry is replaced at the same index so the new name sits
            ' where the old one was.
            If txtName.Text <> ListEmployees.SelectedItem Then
                Dim i As Integer = ListEmployees.SelectedIndex
                ListEmployees.Items.RemoveAt(i)
                ListEmployees.Items.Insert(i, txtName.Text)

            End If
            MsgBox("Employee Info Updated")

        Catch ex As Exception
            If ex.Message.StartsWith("Violation of PRIMARY KEY") Or ex.Message.StartsWith("Violation of UNIQUE KEY") Then
                MsgBox("Either code or name already exists. Please choose some other.")
            Else
                MsgBox(ex.Message)
            End If
        Finally
            objdb.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Clears the form for a new entry. The selection is cleared first because that raises the
    ''' selection handler, and clearing the boxes afterwards makes them end empty whatever that
    ''' handler did.
    ''' </summary>
    Sub ResetControls()
        ListEmployees.SelectedIndex = -1
        txtEmployeeCode.Text = ""
        txtName.Text = ""
        txtLogin.Text = ""
        txtPassword.Text = ""
        ' Resetting the stored hash makes ValidateControls demand a password for the next Add.
        StoredPassword = ""
        txtSalary.Text = ""
        txtAllowance.Text = ""
        txtBalance.Text = ""
        txtPhone.Text = ""
        txtMobile.Text = ""
        txtEmail.Text = ""
        txtAddress.Text = ""
        txtCity.Text = ""
        txtCountry.Text = ""
        txtEmployeeCode.Text = GetNewEmployeeID.ToString
        txtName.Focus()
    End Sub
    ''' <summary>
    ''' Deletes the selected employee by name after a Yes/No prompt, and does nothing when no
    ''' employee is selected. The connection is opened before the prompt, so it stays open while the
    ''' dialog waits; Finally closes it whichever answer is chosen.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        If ListEmployees.SelectedIndex > -1 Then

            Dim objdb As New DBConn
            Try
                objdb.Open()
                If MsgBox("Selected employee would be deleted. Proceed?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                    objdb.ExecuteNonQuery(GetCommand_EmployeeManager_Delete(ListEmployees.SelectedItem), True)
                    ListEmployees.Items.RemoveAt(ListEmployees.SelectedIndex)
                    ' ResetControls then clears the boxes and proposes a fresh code, since the
                    ' loaded employee no longer has a list entry.
                    ResetControls()
                    MsgBox("Employee Deleted")

                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                objdb.Close()
            End Try
        End If
    End Sub

    Private Sub btnReset_Click(sender As System.Object, e As System.EventArgs) Handles btnReset.Click

        ResetControls()

    End Sub

    ''' <summary>
    ''' Loads every column of the row matching the selected name into the form. If several rows
    ''' share the name, each pass of the loop overwrites the boxes and the last row read wins.
    ''' </summary>
    Private Sub ListEmployees_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListEmployees.SelectedIndexChanged

        Dim objdb As New DBConn
        Try
            objdb.Open()


            ' Single quotes in the name are doubled so a name containing an apostrophe stays
            ' inside the SQL string literal.
            rdr = objdb.ExecuteReader("Select * from EmployeeManager Where Name='" + Replace(CStr(ListEmployees.SelectedItem), "'", "''") + "'")
            While rdr.Read
                txtEmployeeCode.Text = rdr("EmployeeCode")
                txtName.Text = rdr("Name")
                txtLogin.Text = rdr("Login")
                ' The stored hash is kept in memory and the box is emptied. The hash is therefore
                ' never displayed, and an untouched box means keep the current password.
                StoredPassword = rdr("Password")
                txtPassword.Text = ""
                ' The role check ignores case, and any value other than admin selects the
                ' SalesPerson option.
                If rdr("Role").ToString.ToLower = "admin" Then
                    rdAdmin.Checked = True
                Else
                    rdSalesPerson.Checked = True
                End If
                txtPhone.Text = rdr("Telephone")
                txtMobile.Text = rdr("Mobile")
                txtEmail.Text = rdr("Email")
                txtAddress.Text = rdr("Address")
                txtCity.Text = rdr("City")
                txtCountry.Text = rdr("Country")
                txtSalary.Text = CDbl(rdr("Salary")).ToString("N2")
                txtAllowance.Text = CDbl(rdr("Allowances")).ToString("N2")
                ' The balance is rounded to two places, then shown with its sign flipped: a stored
                ' Balance of 1234.567 becomes 1234.57 and is displayed as -1234.57. Because a
                ' Double is assigned, the N2 grouping used for salary is not kept.
                txtBalance.Text = CDbl(CDbl(rdr("Balance")).ToString("N2")) * -1
            End While
            rdr.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            objdb.Close()
        End Try
    End Sub

    Private Sub txtSelectEmployee_GotFocus(sender As Object, e As System.EventArgs) Handles txtSelectEmployee.GotFocus
        ' The hint text is cleared on entry so typing starts from an empty box.
        If txtSelectEmployee.Text = "<Select Employee by Typing the Name>" Then txtSelectEmployee.Text = ""

    End Sub

    Private Sub txtSelectEmployee_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSelectEmployee.KeyUp
        Try
            If txtSelectEmployee.Text <> "<Select Employee by Typing the Name>" Then
                ' FindString matches the first item that starts with the typed text, ignoring
                ' case. Each key release moves the selection and so reloads that employee's
                ' fields, and with no match it returns -1, which clears the selection.
                ListEmployees.SelectedIndex = ListEmployees.FindString(txtSelectEmployee.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub txtSelectEmployee_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSelectEmployee.TextChanged

    End Sub

    ''' <summary>
    ''' Records a payment to the selected employee from the chosen account. The amount must be
    ''' numeric and non-zero, so negative amounts pass these checks.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click

        If ListEmployees.SelectedIndex = -1 Then
            MsgBox("Please select some employee")
            Exit Sub

        ElseIf cmbAccounts.SelectedIndex = -1 Then
            MsgBox("Please select some account")
            cmbAccounts.Focus()
            Exit Sub

        ElseIf txtAmount.Text = "" OrElse Not IsNumeric(txtAmount.Text) OrElse CDbl(txtAmount.Text) = 0 Then
            MsgBox("Please enter amount")
            Exit Sub
        End If

        Dim objdb As New DBConn
        Try
            objdb.Open()
            ' All balance, transaction and account changes run in one transaction, so any failure
            ' rolls them back together in the Catch.
            objdb.BeginTransaction()
            ' The balance is read before it is raised, so the branches below decide on the balance
            ' as it stood before this payment.
            Dim EndingBalance As Double = objdb.ExecuteScalar("Select Balance From EmployeeManager Where Name='" + Replace(CStr(ListEmployees.SelectedItem), "'", "''") + "'")
            objdb.ExecuteNonQuery("Update EmployeeManager Set Balance=Balance+" + CStr(CDbl(txtAmount.Text)) + " Where Name='" + Replace(CStr(ListEmployees.SelectedItem), "'", "''") + "'")

            ' One TxnID is shared by every Transactions row written for this payment, tying the
            ' account row to the Receivables or Payables rows.
            Dim TxnID As Long = GetNewTransactionID(objdb)
            objdb.ExecuteNonQuery(GetCommand_Transactions_Insert(TxnID, Now, cmbAccounts.SelectedItem, GetSourceName(Sources.Pay_Employee), -1, GetSourceName(Sources.Pay_Employee), CDbl(txtAmount.Text), 0), True)

            objdb.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue-" + CStr(CDbl(txtAmount.Text)) + " Where AccountName='" + cmbAccounts.SelectedItem + "'")
            ' A non-negative prior balance sends the whole amount to Receivables. With a negative
            ' balance, a payment smaller than that debt lowers Payables by the amount. Otherwise
            ' the payment is split: with a balance of -300 and a payment of 500, Payables drops by
            ' 300 and Receivables rises by 200. A payment of exactly 300 also takes the split path
            ' and writes a Receivables row of 0.
            If EndingBalance >= 0 Then
                objdb.ExecuteNonQuery(GetCommand_Transactions_Insert(TxnID, Now, "Receivables", GetSourceName(Sources.Pay_Employee), -1, GetSourceName(Sources.Pay_Employee), 0, CDbl(txtAmount.Text)), True)
                objdb.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue+" + CStr(CDbl(txtAmount.Text)) + " Where AccountName='Receivables'")

            ElseIf EndingBalance < 0 And CDbl(txtAmount.Text) < (-1 * EndingBalance) Then
                objdb.ExecuteNonQuery(GetCommand_Transactions_Insert(TxnID, Now, "Payables", GetSourceName(Sources.Pay_Employee), -1, GetSourceName(Sources.Pay_Employee), CDbl(txtAmount.Text), 0), True)
                objdb.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue-" + CStr(CDbl(txtAmount.Text)) + " Where AccountName='Payables'")
            Else
                objdb.ExecuteNonQuery(GetCommand_Transactions_Insert(TxnID, Now, "Payables", GetSourceName(Sources.Pay_Employee), -1, GetSourceName(Sources.Pay_Employee), (-1 * EndingBalance), 0), True)
                objdb.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue-" + CStr(-1 * EndingBalance) + " Where AccountName='Payables'")
                objdb.ExecuteNonQuery(GetCommand_Transactions_Insert(TxnID, Now, "Receivables", GetSourceName(Sources.Pay_Employee), -1, GetSourceName(Sources.Pay_Employee), 0, CDbl(txtAmount.Text) - (-1 * EndingBalance)), True)
                objdb.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue+" + CStr(CDbl(txtAmount.Text) - (-1 * EndingBalance)) + " Where AccountName='Receivables'")
            End If

            objdb.CommitTransaction()
            MsgBox("Amount Paid to Employee.")

        Catch ex As Exception
            objdb.RollbackTransaction()
            MsgBox(ex.Message)
        Finally
            objdb.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors the payment handler for money received from the employee: Balance is lowered by the
    ''' amount and the chosen account is raised.
    ''' </summary>
    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click

        If ListEmployees.SelectedIndex = -1 Then
            MsgBox("Please select some employee")
            Exit Sub

        ElseIf cmbAccounts.SelectedIndex = -1 Then
            MsgBox("Please select some account")
            cmbAccounts.Focus()
            Exit Sub

        ElseIf txtAmount.Text = "" OrElse Not IsNumeric(txtAmount.Text) OrElse CDbl(txtAmount.Text) = 0 Then
            MsgBox("Please enter amount")
            Exit Sub
        End If

        Dim objdb As New DBConn
        Try
            objdb.Open()
            objdb.BeginTransaction()
            ' As in the payment handler, the balance is read before the update, so the branches
            ' use the prior value.
            Dim EndingBalance As Double = objdb.ExecuteScalar("Select Balance From EmployeeManager Where Name='" + Replace(CStr(ListEmployees.SelectedItem), "'", "''") + "'")
            objdb.ExecuteNonQuery("Update EmployeeManager Set Balance=Balance-" + CStr(CDbl(txtAmount.Text)) + " Where Name='" + Replace(CStr(ListEmployees.SelectedItem), "'", "''") + "'")

            Dim TxnID As Long = GetNewTransactionID(objdb)
            objdb.ExecuteNonQuery(GetCommand_Transactions_Insert(TxnID, Now, cmbAccounts.SelectedItem, GetSourceName(Sources.Receive_Employee), -1, GetSourceName(Sources.Receive_Employee), 0, CDbl(txtAmount.Text)), True)


            objdb.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue+" + CStr(CDbl(txtAmount.Text)) + " Where AccountName='" + cmbAccounts.SelectedItem + "'")


            ' With a prior balance of zero or less, the whole amount raises Payables. A positive
            ' balance larger than the amount lowers Receivables by the amount. Otherwise the
            ' amount is split: with a balance of 400 and 500 received, Payables rises by 100 and
            ' Receivables falls by 400. Receiving exactly 400 takes the split path and writes a
            ' Payables row of 0.
            If EndingBalance <= 0 Then
                objdb.ExecuteNonQuery(GetCommand_Transactions_Insert(TxnID, Now, "Payables", GetSourceName(Sources.Receive_Employee), -1, GetSourceName(Sources.Receive_Employee), 0, CDbl(txtAmount.Text)), True)
                objdb.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue+" + CStr(CDbl(txtAmount.Text)) + " Where AccountName='Payables'")
            ElseIf EndingBalance > 0 And CDbl(txtAmount.Text) < EndingBalance Then
                objdb.ExecuteNonQuery(GetCommand_Transactions_Insert(TxnID, Now, "Receivables", GetSourceName(Sources.Receive_Employee), -1, GetSourceName(Sources.Receive_Employee), CDbl(txtAmount.Text), 0), True)
                objdb.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue-" + CStr(CDbl(txtAmount.Text)) + " Where AccountName='Receivables'")
            Else
                objdb.ExecuteNonQuery(GetCommand_Transactions_Insert(TxnID, Now, "Payables", GetSourceName(Sources.Receive_Employee), -1, GetSourceName(Sources.Receive_Employee), 0, CDbl(txtAmount.Text) - EndingBalance), True)
                objdb.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue+" + CStr(CDbl(txtAmount.Text) - EndingBalance) + " Where AccountName='Payables'")
                objdb.ExecuteNonQuery(GetCommand_Transactions_Insert(TxnID, Now, "Receivables", GetSourceName(Sources.Receive_Employee), -1, GetSourceName(Sources.Receive_Employee), EndingBalance, 0), True)
                objdb.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue-" + CStr(EndingBalance) + " Where AccountName='Receivables'")
            End If

            objdb.CommitTransaction()
            MsgBox("Amount received from Employee.")

        Catch ex As Exception
            objdb.RollbackTransaction()
            MsgBox(ex.Message)
        Finally
            objdb.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Pays the selected employee's salary plus allowances from the chosen account and records it
    ''' as a monthly expense for the month picked in dtpMonth. The employee's Balance and the
    ''' Receivables and Payables accounts are not touched.
    ''' </summary>
    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click

        If ListEmployees.SelectedIndex = -1 Then
            MsgBox("Please select some employee")
            Exit Sub

        ElseIf cmbAccounts.SelectedIndex = -1 Then
            MsgBox("Please select some account")
            cmbAccounts.Focus()
            Exit Sub
        End If

        Dim objdb As New DBConn
        Try
            objdb.Open()
            objdb.BeginTransaction()

            ' Salary and Allowances are read separately and summed. For a salary of 2000 and
            ' allowances of 300, the expense row, the Transactions row and the account reduction
            ' all use 2300.
            Dim Salary As Double = objdb.ExecuteScalar("Select Salary From EmployeeManager Where Name='" + Replace(CStr(ListEmployees.SelectedItem), "'", "''") + "'")
            Dim Allowance As Double = objdb.ExecuteScalar("Select Allowances From EmployeeManager Where Name='" + Replace(CStr(ListEmployees.SelectedItem), "'", "''") + "'")

            ' MonthlyExpenses holds one (Month, Year, ExpenseDate, Expense, Amount) row per expense, the shape
            ' Expense Manager writes and the reports read; the builder's older 10-column shape is not used.
            objdb.AddParameter("@Month", dtpMonth.Value.Month)
            objdb.AddParameter("@Year", dtpMonth.Value.Year)
            objdb.AddParameter("@Date", CStandardDate(dtpMonth.Value))
            objdb.AddParameter("@Amount", Salary + Allowance)
            objdb.ExecuteNonQuery("Insert Into MonthlyExpenses Values(@Month, @Year, @Date, 'Monthly Salaries', @Amount)")
            objdb.ClearParameters()


            Dim Total As Double = Salary + Allowance

            Dim TxnID As Long = GetNewTransactionID(objdb)
            ' The total goes in the same first amount position that payments to an employee use
            ' for the paying account, and the account is reduced by the same figure.
            objdb.ExecuteNonQuery(GetCommand_Transactions_Insert(TxnID, Now, cmbAccounts.SelectedItem, GetSourceName(Sources.Monthly_Salaries), -1, GetSourceName(Sources.Monthly_Salaries), Total, 0), True)


            objdb.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue-" + CStr(Total) + " Where AccountName='" + cmbAccounts.SelectedItem + "'")

            objdb.CommitTransaction()
            MsgBox("Salary Paid.")

        Catch ex As Exception
            objdb.RollbackTransaction()
            MsgBox(ex.Message)
        Finally
            objdb.Close()
        End Try

    End Sub

End Class
