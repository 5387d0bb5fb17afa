' Records payments received from a customer against that customer's unpaid sales. Choosing a
' customer loads their balance, their recovery history and their sales with more than 0.5 still
' due. Button1 spreads a typed amount over those sales, oldest first. Button4 checks the per-sale
' amounts and posts them in one transaction, then reloads all three views. Each loader and the
' save handler opens its own DBConn and closes it in Finally, and customer names go into SQL with
' single quotes doubled.
Imports System.Data.SqlServerCe

Public Class Recovery

    Private Sub Recovery_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The account list is pinned to its first entry and locked, so saving credits that entry.
        cmbAccounts.SelectedIndex = 0
        cmbAccounts.Enabled = False

        PopulateCustomers()
    End Sub

    Public Sub PopulateCustomers()

        ' Clearing first keeps a reload from Button3 from adding every active name a second time.
        cmbCustomers.Items.Clear()

        Dim db As New DBConn

        Try
            db.Open()
            Dim dr As SqlCeDataReader = db.ExecuteReader("Select Name From Customers Where IsActive=1 Order By Name")
            While dr.Read
                cmbCustomers.Items.Add(dr("Name"))
            End While
            dr.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            db.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The balance refresh also reloads the recovery history through PopulateGrid.
    ''' </summary>
    Private Sub cmbDealer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCustomers.SelectedIndexChanged
        PopulateBalance()
        PopulateOrders()
    End Sub

    Public Sub PopulateBalance()

        If cmbCustomers.SelectedIndex >= 0 Then
            Cursor = LoadingCursor

            Dim str As String = ""
            Dim db As New DBConn

            Try
                db.Open()

                ' Customers are matched by name, and quotes are doubled so that a name like O'Neil
                ' becomes O''Neil inside the literal.
                str = "Select Balance from Customers Where Name='" & Replace(CStr(cmbCustomers.SelectedItem), "'", "''") & "'"
                Dim obj As Object = db.ExecuteScalar(str)
                ' ExecuteScalar gives Nothing when no customer row matches the name.
                If Not obj Is Nothing Then
                    ' A positive balance is shown as owed by the customer; a negative one is shown
                    ' as a positive number under "Net Payables".
                    If CDbl(obj) >= 0 Then
                        txtBalance.Text = CDbl(obj).ToString("N2")
                        lblNet.Text = "Net Receivables"
                    Else
                        ' The N2 string is parsed back and negated, so -1234.5 becomes
                        ' "-1,234.50", then 1234.5, and is shown without separators or fixed
                        ' decimals.
                        txtBalance.Text = CDbl(CDbl(obj).ToString("N2")) * -1
                        lblNet.Text = "Net Payables"
                    End If
                Else
                    MsgBox("Customer not found")
                End If

            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                Cursor = Cursors.Default
                db.Close()
            End Try

            ' load recoveries
            PopulateGrid()
        Else
            ' With no customer selected, the amount, balance and history are cleared instead of
            ' queried.
            txtBalance.Text = ""
            txtAmount.Text = ""
            dgvHistory.DataSource = Nothing
        End If


    End Sub

    Public Sub PopulateOrders()

        If cmbCustomers.SelectedIndex < 0 Then Exit Sub
        Cursor = LoadingCursor

        Dim str As String = ""
        Dim db As New DBConn

        Try
            db.Open()

            ' Style 106 with spaces turned into hyphens, plus style 108 for the time, gives a date
            ' and time text. Recovered Amount starts as an empty text column for the user to fill.
            str = "Select Replace(convert(nvarchar(20), A.SaleDate, 106), ' ', '-')+' '+convert(nvarchar, cast(A.SaleDate as datetime), 108) As SaleDate, A.SaleID, B.Name As Customer, Cast(A.TotalAmount AS Money) As [Total Amount], Cast(A.PaidAmount AS Money) As [Paid Amount], Cast(A.TotalAmount-A.PaidAmount AS Money) As [Due Amount], '' [Recovered Amount]"
            str &= " From [Sales] A LEFT JOIN Customers B ON A.CustomerCode=B.Code"
            ' Sales with 0.5 or less outstanding are left out. The name filter also drops sales
            ' that have no matching customer despite the LEFT JOIN.
            str &= " Where (A.TotalAmount - A.PaidAmount) > 0.5 "

            str &= " And B.Name='" & Replace(CStr(cmbCustomers.SelectedItem), "'", "''") & "'"

            str &= " ORDER BY A.SaleDate, A.SaleID"

            Dim ds As New DataSet
            dgvOrders.Refresh()
            db.FillDataSet(ds, "Data", str)

            dgvOrders.DataSource = ds.Tables("Data")

            ' Columns 0 to 5 run from SaleDate to Due Amount, which leaves only Recovered Amount
            ' editable.
            For i As Integer = 0 To 5
                dgvOrders.Columns(i).ReadOnly = True
            Next


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
            db.Close()
        End Try


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If Not mdlGeneral.IsNumeric(txtAmount.Text) Then
            MsgBox("Please enter amount in proper format")
            txtAmount.Focus()
            Exit Sub
        End If
        ' The text passed the IsNumeric check, so it is converted to Double implicitly.
        Dim dAmount As Double = txtAmount.Text
        Dim dPendingAmount As Double = 0
        ' The sum of every row's Due Amount caps the entry. With dues of 100 and 50, entering 200
        ' is refused with a maximum of 150.
        For Each dr As DataGridViewRow In dgvOrders.Rows
            dPendingAmount += CDbl(dr.Cells("Due Amount").Value)
        Next
        If dAmount > dPendingAmount Then
            MsgBox("A maximum of " & dPendingAmount.ToString("N2") & " amount can be recovered.")
            txtAmount.Focus()
            Exit Sub
        End If

        ' distribute amount
        For Each dr As DataGridViewRow In dgvOrders.Rows
            ' Rows are filled oldest first. Entering 120 against dues of 100 and 50 puts 100 in
            ' the first row and 20.00 in the second, and any later rows are blanked. Nothing is
            ' saved here.
            If dAmount <= 0 Then
                dr.Cells("Recovered Amount").Value = ""
            ElseIf dAmount <= CDbl(dr.Cells("Due Amount").Value) Then
                dr.Cells("Recovered Amount").Value = dAmount.ToString("N2")
                dAmount = 0
            Else
                dr.Cells("Recovered Amount").Value = dr.Cells("Due Amount").Value
                dAmount -= CDbl(dr.Cells("Due Amount").Value)
            End If
        Next

    End Sub

    Private Sub PopulateGrid()

        Cursor = LoadingCursor

        Dim db As New DBConn
        Dim ds As New DataSet
        Dim str As String = ""

        ' Customers
        Try

            db.Open()

            If cmbCustomers.SelectedIndex >= 0 Then
                ' Lists past recoveries with the customer balance stored after each one, and
                ' rounds the amount to two decimals.
                str = " Select Name as Customer, SaleID, Replace(convert(nvarchar(20), RecoveryDate, 106), ' ', '-')+' '+convert(nvarchar, cast(RecoveryDate as datetime), 108) As [Recovery Date], Round(cast(RecoveryAmount as decimal(18,2)), 2) AS [Recovery Amount], CustomerBalance as Balance, R.Remarks from Recovery R Inner Join Customers C on C.Code=R.CustomerCode Where C.IsActive=1 And Name='" & Replace(CStr(cmbCustomers.SelectedItem), "'", "''") & "' "
            End If
            str &= " Order By RecoveryDate"
            db.FillDataSet(ds, "Report", str)

            dgvHistory.DataSource = ds.Tables("Report")
            ' Widens the first column, which is Customer.
            dgvHistory.Columns(0).Width = 120

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, GStrTitle)
        Finally
            db.Close()
            Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        PopulateCustomers()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        If Not mdlGeneral.IsNumeric(txtAmount.Text) Then
            MsgBox("Please enter amount in proper format")
            txtAmount.Focus()
            Exit Sub
        End If
        ' Repeats Button1's cap against the total due. The amounts saved come from the grid cells,
        ' not from this text box.
        Dim dAmount As Double = txtAmount.Text
        Dim dPendingAmount As Double = 0
        For Each dr As DataGridViewRow In dgvOrders.Rows
            dPendingAmount += CDbl(dr.Cells("Due Amount").Value)
        Next
        If dAmount > dPendingAmount Then
            MsgBox("A maximum of " & dPendingAmount.ToString("N2") & " amount can be recovered.")
            txtAmount.Focus()
            Exit Sub
        End If

        ' validations
        For Each dr As DataGridViewRow In dgvOrders.Rows
            ' Blank or DBNull cells are skipped. Each filled cell must be numeric and no larger
            ' than its own Due Amount.
            If dr.Cells("Recovered Amount").Value IsNot DBNull.Value AndAlso dr.Cells("Recovered Amount").Value <> "" Then
                If Not mdlGeneral.IsNumeric(dr.Cells("Recovered Amount").Value) Then
                    MsgBox("Please enter Recovered Amount in proper format")
                    Exit Sub
                End If
                If CDbl(dr.Cells("Recovered Amount").Value) > CDbl(dr.Cells("Due Amount").Value) Then
                    MsgBox("Recovered Amount can't be greater than Due Amount")
                    Exit Sub
                End If
            End If
        Next

        If cmbCustomers.SelectedIndex < 0 Then
            MsgBox("Please select some Customer")
            cmbCustomers.Focus()
            Exit Sub
        Else
            If Not mdlGeneral.IsNumeric(txtAmount.Text) Then
                MsgBox("Please enter Amount in proper format")
                txtAmount.Focus()
                Exit Sub
            ElseIf txtAmount.Text <= 0 Then
                MsgBox("Please enter Amount greater than Zero")
                txtAmount.Focus()
                Exit Sub
            End If
        End If

        Dim db As New DBConn

        Try

            db.Open()
            ' Every update for every row runs in one transaction, so a failure on any row undoes
            ' all of them.
            db.BeginTransaction()
            ' One id is shared by the Transactions rows of all sales paid in this save.
            Dim id As Long = GetNewTransactionID(db)

            For Each dr As DataGridViewRow In dgvOrders.Rows
                If dr.Cells("Recovered Amount").Value IsNot DBNull.Value AndAlso dr.Cells("Recovered Amount").Value <> "" Then

                    Dim amount As String = dr.Cells("Recovered Amount").Value
                    Dim sale As String = dr.Cells("SaleID").Value

                    Dim CustomerCode As String = GetCustomerCodeForName(cmbCustomers.SelectedItem)
                    ' The balance is lowered before it is read back, so the recovery row stores
                    ' the balance after payment. A balance of 500 with 120 recovered is stored as
                    ' 380.
                    db.ExecuteNonQuery("Update Customers Set Balance = Balance - " & CDbl(amount) & " Where Code='" & Replace(CustomerCode, "'", "''") & "'")

                    Dim finBalance As Double = GetCustomerBalance(CustomerCode, db)

                    db.ExecuteNonQuery(cmd.GetCommand_Recovery_Insert(CustomerCode, sale, dtpDate.Value, CDbl(amount), finBalance, txtRemarks.Text), True)
                    ' SaleID is numeric, so it goes in unquoted after CLng.
                    db.ExecuteNonQuery("Update [Sales] Set PaidAmount=PaidAmount+" & CDbl(amount) & " Where SaleID=" & CLng(sale))

                    ' Each sale gets its own Transactions row, with 0 and the recovered amount as
                    ' the last two values.
                    db.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(id, Now, cmbAccounts.SelectedItem, GetSourceName(Sources.Invoice_Receipt), sale.ToString, GetSourceName(Sources.Invoice_Receipt), 0, CDbl(amount)), True)
                    ' account update
                    db.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue+" & CDbl(amount) & " Where AccountName='" & Replace(CStr(cmbAccounts.SelectedItem), "'", "''") & "'")

                End If
            Next

            ' Reloading after the commit drops sales whose remaining due fell to 0.5 or less and
            ' shows the new balance and history.
            db.CommitTransaction()
            MsgBox("Amount Recovered.")
            txtAmount.Text = ""
            PopulateBalance()
            PopulateOrders()
            PopulateGrid()

        Catch ex As Exception
            ' The rollback undoes any balance, sale, recovery or account updates already made in
            ' this save.
            db.RollbackTransaction()
            MsgBox(ex.Message)
        Finally
            db.Close()
        End Try


    End Sub

    Private Sub dtpDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDate.ValueChanged

    End Sub
End Class
