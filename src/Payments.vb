' A Windows form for paying a supplier against its unpaid purchase bills, backed by a SQL Server
' Compact database reached through DBConn. Choosing a supplier loads its balance, its outstanding
' bills and its payment history, and each loader opens and closes its own connection. Button1
' spreads a typed amount over the bills, oldest first, in the Pay Now column. Button4 validates
' those cells and, inside one transaction, posts each bill that has a Pay Now value. After a
' commit, the loaders rerun so the screen shows the new figures.
Imports System.Data.SqlServerCe

Public Class Payments

    Private Sub Recovery_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The account list is set to its first entry and locked, so every payment that Button4
        ' posts is drawn from that account.
        cmbAccounts.SelectedIndex = 0
        cmbAccounts.Enabled = False
        Call PopulateSuppliers()
    End Sub

    ''' <summary>
    ''' Populates the supplier list with all active suppliers
    ''' </summary>
    Public Sub PopulateSuppliers()
        cmbSuppliers.Items.Clear()

        Dim objConn As New DBConn
        Dim dReader As SqlCeDataReader

        Dim strSQL As String = ""

        Try
            objConn.Open()

            strSQL = "Select Name From Suppliers Where IsActive=1 Order By Name"

            dReader = objConn.ExecuteReader(strSQL)
            While dReader.Read
                ' The list holds only names, ordered by the query, and later lookups find a
                ' supplier again by the selected name.
                cmbSuppliers.Items.Add(dReader("Name"))
            End While

            dReader.Close()

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            objConn.Close()

        End Try
    End Sub
    Private Sub cmbSuppliers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSuppliers.SelectedIndexChanged
        ' The balance is loaded first, which also reloads the history grid, and the bills grid is
        ' loaded after it.
        Call PopulateBalance()
        Call PopulateBills()
    End Sub
    Public Sub PopulateBalance()
        ' With no supplier selected, the balance, amount and history are cleared instead of being
        ' queried.
        If (cmbSuppliers.SelectedIndex >= 0) Then
            Cursor = LoadingCursor

            Dim strSQL As String = ""

            Dim objConn As New DBConn

            Dim objSupp As Object

            Try
                objConn.Open()

                ' Single quotes are doubled so that a supplier name containing an apostrophe still
                ' forms a valid string literal.
                strSQL = "Select Balance from Suppliers Where Name='" + Replace(CStr(cmbSuppliers.SelectedItem), "'", "''") + "'"
                objSupp = objConn.ExecuteScalar(strSQL)

                ' A Nothing result is treated as a supplier that no longer exists.
                If (Not (objSupp Is Nothing)) Then
                    ' The sign of the stored balance picks the label. A negative value is shown as
                    ' its magnitude, so a stored -1250.5 appears as 1250.5 under Net Payables.
                    If (CDbl(objSupp) >= 0) Then
                        txtBalance.Text = CDbl(objSupp).ToString("N2")
                        lblNet.Text = "Net Receivables"
                    Else
                        txtBalance.Text = CDbl(CDbl(objSupp).ToString("N2")) * -1
                        lblNet.Text = "Net Payables"
                    End If
                Else
                    MsgBox("Supplier not found")
                End If

            Catch ex As Exception
                MsgBox(ex.Message)

            Finally
                Cursor = Cursors.Default
                objConn.Close()

            End Try

            ' The history reload runs after the Finally, so this method's connection is already
            ' closed when PopulateGrid opens its own.
            Call PopulateGrid()
        Else
            txtBalance.Text = ""
            txtAmount.Text = ""

            dgvHistory.DataSource = Nothing
        End If
    End Sub

    Public Sub PopulateBills()
        If (cmbSuppliers.SelectedIndex >= 0) Then
            Cursor = LoadingCursor

            Dim objConn As New DBConn

            Dim strSQL As String = ""

            Try
                ' Pay Now is returned as an empty text column, which gives each bill an editable
                ' cell for the allocation.
                strSQL = "Select Replace(convert(nvarchar(20), A.PurchaseDate, 106), ' ', '-') As PurchaseDate, A.POID, B.Name As Supplier, Cast(A.TotalAmount AS Money) As [Total Amount], Cast(A.AppliedAmount AS Money) As [Paid Amount], Cast(A.TotalAmount-A.AppliedAmount AS Money) As [Due Amount], '' [Pay Now] From PurchaseBill A INNER JOIN Suppliers B ON A.SupplierCode=B.Code"
                ' Bills with 0.5 or less still due are treated as settled and are not listed.
                strSQL = strSQL & " Where (A.TotalAmount - A.AppliedAmount) > 0.5 "
                strSQL = strSQL & " And B.Name='" & Replace(CStr(cmbSuppliers.SelectedItem), "'", "''") & "'"

                ' Oldest-first order matters because Button1 fills bills in grid order.
                strSQL = strSQL & " ORDER BY A.PurchaseDate, A.POID"

                Dim objData As New DataSet
                dgvBills.Refresh()
                objConn.FillDataSet(objData, "Data", strSQL)
                dgvBills.DataSource = objData.Tables("Data")

                ' Columns 0 to 5 are locked, which leaves Pay Now as the only editable column.
                For intCol = 0 To 5
                    dgvBills.Columns(intCol).ReadOnly = True
                Next

            Catch ex As Exception
                MsgBox(ex.Message)

            Finally
                Cursor = Cursors.Default
                objConn.Close()

            End Try
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If (mdlGeneral.IsNumeric(txtAmount.Text) = False) Then
            MsgBox("Please enter amount in proper format")
            txtAmount.Focus()
            Exit Sub
        End If

        Dim dblAmount As Double = CDbl(txtAmount.Text)
        Dim dblTotal As Double = 0

        For Each drBill As DataGridViewRow In dgvBills.Rows
            dblTotal += CDbl(drBill.Cells("Due Amount").Value)
        Next

        ' For example, with dues of 100, 200 and 50 the total is 350, so an amount of 400 is
        ' refused here.
        If (dblAmount > dblTotal) Then
            MsgBox("A maximum of " & dblTotal.ToString("N2") & " amount can be paid now.")
            txtAmount.Focus()
            Exit Sub
        End If

        ' Earlier allocations are wiped so that rows past the new stopping point don't keep stale
        ' values.
        For Each drBill As DataGridViewRow In dgvBills.Rows
            drBill.Cells("Pay Now").Value = ""
        Next

        ' Worked example with 250 against dues of 100, 200 and 50. The first bill gets its full
        ' 100 and 150 remains. The second gets "150.00" and the loop stops, so the third bill
        ' stays blank.
        For Each drBill As DataGridViewRow In dgvBills.Rows
            ' The bill that absorbs the remainder gets a partial amount, and later rows are left
            ' blank.
            If (dblAmount <= CDbl(drBill.Cells("Due Amount").Value)) Then
                drBill.Cells("Pay Now").Value = dblAmount.ToString("N2")

                Exit For
            Else
                ' A fully paid bill gets its Due Amount copied as it is, without N2 formatting.
                drBill.Cells("Pay Now").Value = drBill.Cells("Due Amount").Value

                dblAmount = dblAmount - CDbl(drBill.Cells("Due Amount").Value)

            End If
        Next

    End Sub

    Private Sub PopulateGrid()
        Cursor = LoadingCursor

        Dim objConn As New DBConn

        Dim objData As New DataSet

        Dim strSQL As String = ""

        Try
            objConn.Open()

            If (cmbSuppliers.SelectedIndex >= 0) Then
                ' Both date and time are shown (styles 106 and 108), and the stored
                ' SupplierBalance is negated, matching the sign used by PopulateBalance.
                strSQL = " Select Name as Supplier, POID, Replace(convert(nvarchar(20), PaymentDate, 106), ' ', '-')+' '+convert(nvarchar, cast(PaymentDate as datetime), 108) As [Payment Date], Round(cast(PaymentAmount as decimal(18,2)), 2) AS [Payment Amount], -1 * SupplierBalance as Balance, P.Remarks from Payments P Inner Join Suppliers S on S.Code=P.SupplierCode Where S.IsActive=1 And Name='" & Replace(CStr(cmbSuppliers.SelectedItem), "'", "''") & "' "
            End If
            strSQL = strSQL + " Order By PaymentDate"

            objConn.FillDataSet(objData, "Report", strSQL)
            dgvHistory.DataSource = objData.Tables("Report")
            dgvHistory.Columns(0).Width = 120

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, GStrTitle)

        Finally
            objConn.Close()
            Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Reloads the supplier list so that suppliers added or reactivated elsewhere appear.
        Call PopulateSuppliers()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If (mdlGeneral.IsNumeric(txtAmount.Text) = False) Then
            MsgBox("Please enter amount in proper format")
            txtAmount.Focus()
            Exit Sub
        End If

        Dim dblAmount As Double = CDbl(txtAmount.Text)
        Dim dblTotal As Double = 0

        For Each drBill As DataGridViewRow In dgvBills.Rows
            dblTotal += CDbl(drBill.Cells("Due Amount").Value)
        Next

        If (dblAmount > dblTotal) Then
            MsgBox("A maximum of " & dblTotal.ToString("N2") & " amount can be paid now.")
            txtAmount.Focus()
            Exit Sub
        End If

        For Each drBill As DataGridViewRow In dgvBills.Rows
            ' Rows with a blank or DBNull Pay Now are skipped here and again during posting.
            If ((drBill.Cells("Pay Now").Value IsNot DBNull.Value) AndAlso (drBill.Cells("Pay Now").Value <> "")) Then
                If (mdlGeneral.IsNumeric(drBill.Cells("Pay Now").Value) = False) Then
                    MsgBox("Please enter Pay Now Amount in proper format")
                    Exit Sub
                End If

                ' Each Pay Now value must be numeric and must not exceed its own bill's due
                ' amount.
                If (CDbl(drBill.Cells("Pay Now").Value) > CDbl(drBill.Cells("Due Amount").Value)) Then
                    MsgBox("Pay Now amount can't be greater than Due Amount")
                    Exit Sub
                End If
            End If
        Next

        If (cmbSuppliers.SelectedIndex < 0) Then
            MsgBox("Please select some Supplier")
            cmbSuppliers.Focus()
            Exit Sub
        End If

        If (mdlGeneral.IsNumeric(txtAmount.Text) = False) Then
            MsgBox("Please enter Amount in proper format")
            txtAmount.Focus()
            Exit Sub
        End If

        ' A zero or negative amount is refused even when valid Pay Now values are entered.
        If (CDbl(txtAmount.Text) <= 0) Then
            MsgBox("Please enter Amount greater than Zero")
            txtAmount.Focus()
            Exit Sub
        End If

        Dim objConn As New DBConn
        Try
            objConn.Open()
            ' All updates share one transaction, so an exception on any bill rolls back every bill
            ' in this posting.
            objConn.BeginTransaction()

            ' One transaction ID is shared by all Transactions rows written for this payment.
            Dim ID As Long = GetNewTransactionID(objConn)

            For Each objRow As DataGridViewRow In dgvBills.Rows
                If ((objRow.Cells("Pay Now").Value IsNot DBNull.Value) AndAlso (objRow.Cells("Pay Now").Value <> "")) Then
                    ' The amounts posted come from the Pay Now cells, not from txtAmount. The
                    ' typed amount only gates the posting through the total and positive checks.
                    Dim dblOrderAmount As String = CType(objRow.Cells("Pay Now").Value, String)
                    Dim strOrderID As String = CType(objRow.Cells("POID").Value, String)
                    Dim intSupCode As String = GetSupplierCodeForName(cmbSuppliers.SelectedItem)

                    ' The supplier balance is raised by the paid amount and then read back in the
                    ' same transaction, so the Payments row records the balance after this bill.
                    objConn.ExecuteNonQuery("Update Suppliers Set Balance = Balance + " & CDbl(dblOrderAmount) & " Where Code='" & intSupCode & "'")
                    Dim dblBalance As Double = GetSupplierBalance(intSupCode, objConn)
                    objConn.ExecuteNonQuery(cmd.GetCommand_Payments_Insert(intSupCode, strOrderID, dtpDate.Value, dblOrderAmount, dblBalance, txtRemarks.Text), True)

                    ' Increasing AppliedAmount lowers the bill's due amount, so a bill left with
                    ' 0.5 or less due is dropped from the list on reload.
                    objConn.ExecuteNonQuery("Update [PurchaseBill] Set AppliedAmount=AppliedAmount+" & CDbl(dblOrderAmount) & " Where POID=" & strOrderID)

                    objConn.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(ID, Now, cmbAccounts.SelectedItem, GetSourceName(Sources.Payment), strOrderID.ToString, GetSourceName(Sources.Payment), dblOrderAmount, 0), True)
                    ' The selected account's value is reduced by the same amount that was applied
                    ' to the bill.
                    objConn.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue-" & CDbl(dblOrderAmount) & " Where AccountName='" + cmbAccounts.SelectedItem + "'")
                End If
            Next

            objConn.CommitTransaction()
            MsgBox("Amount Paid.")

            txtAmount.Text = ""
            ' All three views are reloaded only after a successful commit.
            PopulateBalance()
            PopulateBills()
            PopulateGrid()
        Catch ex As Exception
            ' The rollback undoes balance, payment, bill, transaction and account changes
            ' together.
            objConn.RollbackTransaction()
            MsgBox(ex.Message)
        Finally
            objConn.Close()
        End Try
    End Sub

    Private Sub dtpDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDate.ValueChanged

    End Sub
End Class
