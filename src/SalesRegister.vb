' Shows a register of sales for a date range or a single invoice number, optionally for one
' customer, and lets the user take payments on invoices or refund overpaid ones.
' PopulateSalesRegister runs four queries into the shared DataSet: sale returns, invoices owing
' more than 0.5, invoices overpaid by more than 0.5, and invoices within 0.5 of settled. It totals
' each table into text boxes and fills one list view per table. Choosing a customer puts that
' customer's code into txtCustomerCode, which every customer filter reads. The payment and refund
' handlers write all their changes in one database transaction, then call LoadForm to reset the
' filters and reload the lists.
Imports System.Data.SqlServerCe
Public Class SalesRegister
    ''' <summary>
    ''' Created anew by LoadForm and cleared by PopulateSalesRegister, so LoadForm must run before
    ''' PopulateSalesRegister is called.
    ''' </summary>
    Dim dsSalesRegister As DataSet
    ''' <summary>
    ''' Reused for each of the four register queries in turn, so it holds only the last query built.
    ''' </summary>
    Dim Query As String
    ''' <summary>
    ''' Read during Load, so a caller must set it before the form loads for the toast to appear; it
    ''' is also passed on to every invoice form opened from the lists.
    ''' </summary>
    Public bReturnsRegister As Boolean = False
    Private Sub SaleRegister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadForm()
    End Sub
    Public Sub LoadForm()
        dsSalesRegister = New DataSet
        Me.TabControl1.TabPages.Remove(tpReturns)
        ' The range runs from one month back to today. The queries compare against the end date
        ' plus one day, so every sale during the end date itself is included.
        dtpFromDate.Value = Today.AddMonths(-1)
        dtpToDate.Value = Today
        ' PopulateCustomers refills the combo with nothing selected. When chkAll is unchecked,
        ' PopulateSalesRegister therefore shows its prompt and loads nothing until a customer is
        ' picked.
        Call PopulateCustomers()
        Call PopulateSalesRegister()
        ' Needs at least one entry in cmbAccounts; setting index 0 on an empty list throws.
        cmbAccounts.SelectedIndex = 0
        If bReturnsRegister = True Then
            ShowMessageToast(Me, "Please double click some invoice and adjust the quantities returned.", JellyEntityFormSimple.ToastPosition.ScreenCenter, JellyEntityFormSimple.ToastIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' Fills the customer combo with the names of active customers, sorted by name. The connection
    ''' is closed in Finally even when the read fails.
    ''' </summary>
    Public Sub PopulateCustomers()
        cmbCustomer.Items.Clear()
        Dim objDB As New DBConn
        Dim reader As SqlCeDataReader
        Try
            Call objDB.Open()
            reader = objDB.ExecuteReader("Select Name From Customers Where IsActive=1 Order By Name")
            While reader.Read = True
                cmbCustomer.Items.Add(reader("Name"))
            End While
            reader.Close()
        Catch oExcept As Exception
            MsgBox(oExcept.Message)
        Finally
            Call objDB.Close()
        End Try
    End Sub
    Public Sub PopulateSalesRegister()
        ' With all customers unchecked, a customer must be selected, because the filters below use
        ' the code that selection sets.
        If chkAll.Checked = False And cmbCustomer.SelectedIndex = -1 Then
            MsgBox("Please select some customer")
            Exit Sub
        End If
        Dim NameFilter As String = String.Empty
        If chkAll.Checked = False Then
            Try
                NameFilter = txtCustomerCode.Text
            Catch ex As Exception
            End Try
        End If
        Dim objDB As New DBConn
        Try
            Call objDB.Open()
            ' Empties the rows of every table in the set before the four fills below, so totals
            ' and lists reflect only this run.
            dsSalesRegister.Clear()

            ' SaleDate is turned into text: style 106 gives day, month name and year, its spaces
            ' become hyphens, and style 108 appends hh:mi:ss. DueAmount is TotalAmount minus
            ' PaidAmount.
            Query = "Select Replace(convert(nvarchar(20), A.SaleDate, 106), ' ', '-')+' '+convert(nvarchar, cast(A.SaleDate as datetime), 108) As SaleDate, A.SaleID, B.Name As Customer, Cast(A.TotalAmount AS Money) As TotalAmount, Cast(A.TotalAmount-A.PaidAmount AS Money) As DueAmount From SaleReturn A LEFT JOIN Customers B ON A.CustomerCode=B.Code"
            ' An invoice number overrides the date range and the customer filter. CLng throws on
            ' non-numeric text, and the outer Catch shows that error.
            If txtNo.Text <> String.Empty Then
                Query = Query & " Where A.SaleID=" & CLng(txtNo.Text)
            Else
                ' Half-open range: from the start of the from-date up to, but not including, the
                ' day after the to-date.
                Query = Query & " Where A.SaleDate >= '" & CStandardDate(dtpFromDate.Value) & "' And A.SaleDate < '" & CStandardDate(dtpToDate.Value.AddDays(1)) & "' "
                If chkAll.Checked = False Then
                    ' Single quotes in the code are doubled so the code stays inside its SQL
                    ' string literal.
                    Query = Query & " And A.CustomerCode='" & Replace(txtCustomerCode.Text, "'", "''") & "'"
                End If
                Query = Query & " ORDER BY A.SaleDate, A.SaleID"
            End If
            objDB.FillDataSet(dsSalesRegister, "SRs", Query)

            Dim dblAmountSR, dblDueAmountSR As Double
            dblAmountSR = 0
            dblDueAmountSR = 0
            Try
                ' Compute on an empty table returns DBNull, and assigning that to a Double throws.
                ' The empty Catch leaves the total at 0 in that case.
                dblAmountSR = dsSalesRegister.Tables("SRs").Compute("Sum(TotalAmount)", "")
                dblDueAmountSR = dsSalesRegister.Tables("SRs").Compute("Sum(DueAmount)", "")
            Catch ex As Exception
            End Try
            ' The Sale Returns tab's total boxes; the txtSR boxes stand on the Open Invoices tab.
            TextBox1.Text = dblAmountSR.ToString("N2")
            TextBox2.Text = dblDueAmountSR.ToString("N2")

            ' Open invoices are those still owing more than 0.5. For example, total 100 and paid
            ' 99.4 gives due 0.6, which is open; paid 99.6 gives due 0.4, which lands in the
            ' closed list instead.
            Query = "Select Replace(convert(nvarchar(20), A.SaleDate, 106), ' ', '-')+' '+convert(nvarchar, cast(A.SaleDate as datetime), 108) As SaleDate, A.SaleID, B.Name As Customer, Cast(A.TotalAmount AS Money) As TotalAmount, Cast(A.TotalAmount-A.PaidAmount AS Money) As DueAmount From [Sales] A LEFT JOIN Customers B ON A.CustomerCode=B.Code"
            If txtNo.Text <> String.Empty Then
                Query = Query & " Where (A.TotalAmount - A.PaidAmount) > 0.5 And A.SaleID=" & CLng(txtNo.Text)
            Else
                Query = Query & " Where (A.TotalAmount - A.PaidAmount) > 0.5 And A.SaleDate >= '" & CStandardDate(dtpFromDate.Value) & "' And A.SaleDate < '" & CStandardDate(dtpToDate.Value.AddDays(1)) & "' "
                If chkAll.Checked = False Then
                    Query = Query & " And A.CustomerCode='" & Replace(txtCustomerCode.Text, "'", "''") & "'"
                End If
                Query = Query & " ORDER BY A.SaleDate, A.SaleID"
            End If
            objDB.FillDataSet(dsSalesRegister, "OpenBills", Query)

            Dim dblAmount, dblDueAmount As Double
            dblAmount = 0
            dblDueAmount = 0
            Try
                ' Same DBNull-to-zero handling as the sale-return totals when no invoice is open.
                dblAmount = dsSalesRegister.Tables("OpenBills").Compute("Sum(TotalAmount)", "")
                dblDueAmount = dsSalesRegister.Tables("OpenBills").Compute("Sum(DueAmount)", "")
            Catch ex As Exception
            End Try
            txtSRAmount.Text = dblAmount.ToString("N2")
            txtSRDueAmount.Text = dblDueAmount.ToString("N2")

            ' Overpaid invoices, where paid exceeds total by more than 0.5. CreditAmount is total
            ' minus paid, so it is negative: total 100 and paid 120 gives -20. The refund check
            ' relies on that sign.
            Query = "Select Replace(convert(nvarchar(20), A.SaleDate, 106), ' ', '-')+' '+convert(nvarchar, cast(A.SaleDate as datetime), 108) As SaleDate, A.SaleID, B.Name As Customer, Cast(A.TotalAmount AS Money) As TotalAmount, Cast(A.TotalAmount-A.PaidAmount AS Money) As CreditAmount From [Sales] A LEFT JOIN Customers B ON A.CustomerCode=B.Code"
            If txtNo.Text <> String.Empty Then
                Query = Query & " Where (A.PaidAmount - A.TotalAmount) > 0.5 And A.SaleID=" & CLng(txtNo.Text)
            Else
                Query = Query & " Where (A.PaidAmount - A.TotalAmount) > 0.5 And A.SaleDate >= '" & CStandardDate(dtpFromDate.Value) & "' And A.SaleDate < '" & CStandardDate(dtpToDate.Value.AddDays(1)) & "' "
                If chkAll.Checked = False Then
                    Query = Query & " And A.CustomerCode='" & Replace(txtCustomerCode.Text, "'", "''") & "'"
                End If
                Query = Query & " ORDER BY A.SaleDate, A.SaleID"
            End If
            objDB.FillDataSet(dsSalesRegister, "BillsWithDebits", Query)

            Dim dblAmountCredit, dblDebitAmount As Double
            dblAmountCredit = 0
            dblDebitAmount = 0
            Try
                dblAmountCredit = dsSalesRegister.Tables("BillsWithDebits").Compute("Sum(TotalAmount)", "")
                dblDebitAmount = dsSalesRegister.Tables("BillsWithDebits").Compute("Sum(CreditAmount)", "")
            Catch ex As Exception
            End Try
            txtBillAmount.Text = dblAmountCredit.ToString("N2")
            txtBillDebitAmount.Text = dblDebitAmount.ToString("N2")

            ' Settled invoices. Together with the two queries above, every sale in range falls
            ' into exactly one of open, overpaid or closed.
            Query = "Select Replace(convert(nvarchar(20), A.SaleDate, 106), ' ', '-')+' '+convert(nvarchar, cast(A.SaleDate as datetime), 108) As SaleDate, A.SaleID, B.Name As Customer, Cast(A.TotalAmount AS Money) As TotalAmount From [Sales] A LEFT JOIN Customers B ON A.CustomerCode=B.Code"
            If txtNo.Text <> String.Empty Then
                ' A gap of at most 0.5 either way counts as closed.
                Query = Query & " Where abs(A.PaidAmount - A.TotalAmount) <= 0.5 And A.SaleID=" & CLng(txtNo.Text)
            Else
                Query = Query & " Where abs(A.PaidAmount - A.TotalAmount) <= 0.5 And A.SaleDate >= '" & CStandardDate(dtpFromDate.Value) & "' And A.SaleDate < '" & CStandardDate(dtpToDate.Value.AddDays(1)) & "' "
                If chkAll.Checked = False Then
                    Query = Query & " And A.CustomerCode='" & Replace(txtCustomerCode.Text, "'", "''") & "'"
                End If
                Query = Query & " ORDER BY A.SaleDate, A.SaleID"
            End If
            objDB.FillDataSet(dsSalesRegister, "ClosedBills", Query)
            Dim dblAmountClosed As Double
            dblAmountClosed = 0
            Try
                dblAmountClosed = dsSalesRegister.Tables("ClosedBills").Compute("Sum(TotalAmount)", "")
            Catch ex As Exception
            End Try
            ' Formats with "0.00", so unlike the other totals it shows no thousands separators.
            txtClosedBillAmount.Text = dblAmountClosed.ToString("0.00")

            ' Each table feeds its own list view; the BillsWithDebits table is the one shown in
            ' lvReturns.
            Call FillListView(Me.lvOpenBill, New DataView(dsSalesRegister.Tables("OpenBills")), Color.LightYellow, 3, 160, 0, False)
            Call FillListView(Me.lvReturns, New DataView(dsSalesRegister.Tables("BillsWithDebits")), Color.LightYellow, 3, 200, 0, False)
            Call FillListView(Me.lvClosedBills, New DataView(dsSalesRegister.Tables("ClosedBills")), Color.LightYellow, 3, 200, 0, False)
            Call FillListView(Me.lvSaleReturns, New DataView(Me.dsSalesRegister.Tables("SRs")), Color.LightYellow, 3, 160, 0, False)

            ' Column indexes follow the SELECT column order: 0 date, 1 SaleID, 2 customer, 3
            ' total, 4 due or credit. The handlers below read SubItems by these same indexes, so
            ' changing a query's columns means changing both.
            Me.lvOpenBill.Columns(0).Width = 175
            Me.lvOpenBill.Columns(1).Width = 96
            Me.lvOpenBill.Columns(2).Width = 251
            Me.lvOpenBill.Columns(3).Width = 87
            Me.lvOpenBill.Columns(4).Width = 87

            Me.lvSaleReturns.Columns(0).Width = 175
            Me.lvSaleReturns.Columns(1).Width = 96
            Me.lvSaleReturns.Columns(2).Width = 251
            Me.lvSaleReturns.Columns(3).Width = 87

            Me.lvReturns.Columns(0).Width = 175
            Me.lvReturns.Columns(1).Width = 96
            Me.lvReturns.Columns(2).Width = 236
            Me.lvReturns.Columns(3).Width = 94

            Me.lvClosedBills.Columns(0).Width = 175
            Me.lvClosedBills.Columns(1).Width = 96
            Me.lvClosedBills.Columns(2).Width = 326
            Me.lvClosedBills.Columns(3).Width = 100
        Catch exSQL As Exception
            ' Any failure in the queries or list filling lands here. The connection is still
            ' closed in Finally.
            MsgBox(exSQL.Message, MsgBoxStyle.Information, GStrTitle)
        Finally
            Call objDB.Close()
        End Try
    End Sub
    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click
    End Sub
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustomerCode.TextChanged
    End Sub
    Private Sub btnAllBillsReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Looks up the selected customer's code by exact name, with apostrophes doubled. The code is
    ''' then used by the register filters.
    ''' </summary>
    Private Sub cmbCustomers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCustomer.SelectedIndexChanged
        Dim objDB As New DBConn
        Try
            Call objDB.Open()
            txtCustomerCode.Text = objDB.ExecuteScalar("Select [Code] From Customers Where Name='" + Replace(CStr(cmbCustomer.SelectedItem), "'", "''") + "'")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Call objDB.Close()
        End Try
    End Sub
    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        ' Shows the loading cursor while the four queries run, then restores the default.
        Cursor = LoadingCursor
        Call PopulateSalesRegister()
        Cursor = Cursors.Default
    End Sub
    Private Sub btnSelectOpenBill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub btnNewBill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub btnPayBill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Call Me.Close()
    End Sub
    ''' <summary>
    ''' Opens the chosen invoice in view mode. SubItems(1) is the SaleID column, and the register's
    ''' returns flag is passed on.
    ''' </summary>
    Private Sub lvOpenBill_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvOpenBill.DoubleClick
        If lvOpenBill.SelectedItems.Count > 0 Then
            Dim sADID As String = lvOpenBill.SelectedItems(0).SubItems(1).Text
            Dim objADSvc As NewSalePharma
            Cursor = LoadingCursor
            objADSvc = New NewSalePharma
            objADSvc.bViewMode = True
            objADSvc.bReturnsRegister = Me.bReturnsRegister
            objADSvc.InvoiceID = CLng(sADID)
            objADSvc.MdiParent = MDIMain
            objADSvc.Show()
            Call objADSvc.Activate()
            Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Same as the open-invoice double-click, using the overpaid-invoice list.
    ''' </summary>
    Private Sub lvReturns_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvReturns.DoubleClick
        If lvReturns.SelectedItems.Count > 0 Then
            Dim sADID As String = lvReturns.SelectedItems(0).SubItems(1).Text
            Dim objADSvc As NewSalePharma
            Cursor = LoadingCursor
            objADSvc = New NewSalePharma
            objADSvc.bViewMode = True
            objADSvc.bReturnsRegister = Me.bReturnsRegister
            objADSvc.InvoiceID = CLng(sADID)
            objADSvc.MdiParent = MDIMain
            objADSvc.Show()
            Call objADSvc.Activate()
            Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Same again, using the closed-invoice list.
    ''' </summary>
    Private Sub lvClosedBills_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvClosedBills.DoubleClick
        If lvClosedBills.SelectedItems.Count > 0 Then
            Dim sADID As String = lvClosedBills.SelectedItems(0).SubItems(1).Text
            Dim objADSvc As NewSalePharma
            Cursor = LoadingCursor
            objADSvc = New NewSalePharma
            objADSvc.bViewMode = True
            objADSvc.bReturnsRegister = Me.bReturnsRegister
            objADSvc.InvoiceID = CLng(sADID)
            objADSvc.MdiParent = MDIMain
            objADSvc.Show()
            Call objADSvc.Activate()
            Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Records a customer payment against the selected open invoice after checking that an invoice,
    ''' an account and a non-zero numeric amount are present.
    ''' </summary>
    Private Sub btnReceivePayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReceivePayment.Click
        If lvOpenBill.SelectedItems.Count = 0 Then MsgBox("Please select some invoice") : Exit Sub
        If cmbAccounts.SelectedIndex = -1 Then MsgBox("Please select some account") : cmbAccounts.Focus() : Exit Sub
        If Not (txtReceivePayment.Text <> "" AndAlso IsNumeric(txtReceivePayment.Text) AndAlso CDbl(txtReceivePayment.Text) <> 0) Then
            MsgBox("Please enter received amount")
            txtReceivePayment.Focus()
            Exit Sub
        ElseIf CDbl(txtReceivePayment.Text) > CDbl(lvOpenBill.SelectedItems(0).SubItems(4).Text) Then
            MsgBox("Received amount should be less than or equal to due amount")
            txtReceivePayment.Focus()
            Exit Sub
        Else
            Dim dblDueAmount As Double = lvOpenBill.SelectedItems(0).SubItems(4).Text
            Dim dblPay As Double = txtReceivePayment.Text
            Dim lInvoiceID As Long = lvOpenBill.SelectedItems(0).SubItems(1).Text
            Dim sCustomerName As String = lvOpenBill.SelectedItems(0).SubItems(2).Text
            ' Caps the payment at the due amount. After the check above it always equals dblPay.
            Dim PayAmount = IIf(dblPay <= dblDueAmount, dblPay, dblDueAmount)

            Dim oDB As New DBConn
            Try
                oDB.Open()
                ' The invoice, customer balance, transaction row and account updates all commit
                ' together, or are rolled back in Catch.
                oDB.BeginTransaction()
                ' The transaction ID is taken through the same open connection inside the
                ' transaction.
                Dim lTransactionID As Long = GetNewTransactionID(oDB)
                ' Raises the invoice's paid amount. With due 40, paying 25 leaves due 15, so the
                ' invoice stays open; paying 39.6 leaves 0.4, which moves it to the closed list.
                oDB.ExecuteNonQuery("Update [Sales] Set PaidAmount=PaidAmount+" & PayAmount & " Where SaleID=" & lInvoiceID)
                oDB.ExecuteNonQuery("Update Customers Set Balance = Balance - " & dblPay & " Where Name='" & Replace(sCustomerName, "'", "''") & "'")
                ' A receipt passes 0 then the amount as the last two arguments; the refund handler
                ' passes them the other way round.
                oDB.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(lTransactionID, Now(), cmbAccounts.SelectedItem, GetSourceName(Sources.Invoice_Receipt), lInvoiceID, GetSourceName(Sources.Invoice_Receipt), 0, PayAmount), True)
                oDB.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue+" & dblPay & " Where AccountName='" + cmbAccounts.SelectedItem + "'")
                oDB.CommitTransaction()
                MsgBox("Amount Received.")
                ' LoadForm resets the dates and customer to their defaults and reloads every list,
                ' so the paid invoice shows in its new group.
                Call LoadForm()
            Catch ex As Exception
                oDB.RollbackTransaction()
                ' A primary-key violation message gets its own text; any other error shows the raw
                ' message.
                If ex.Message.StartsWith("Violation of PRIMARY KEY") Then
                    MsgBox("This Invoice already exists. Please press the Reset button to enter a new Invoice.")
                Else
                    MsgBox(ex.Message)
                End If
            Finally
                oDB.Close()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Refunds the overpayment on the selected overpaid invoice from the chosen account, in one
    ''' transaction.
    ''' </summary>
    Private Sub btnPayRefund_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayRefund.Click
        If lvReturns.SelectedItems.Count = 0 Then MsgBox("Please select some invoice") : Exit Sub
        If cmbAccountsDebit.SelectedIndex = -1 Then MsgBox("Please select some account") : cmbAccountsDebit.Focus() : Exit Sub
        If Not (txtPayRefund.Text <> "" AndAlso IsNumeric(txtPayRefund.Text) AndAlso CDbl(txtPayRefund.Text) <> 0) Then
            MsgBox("Please enter refund amount")
            txtPayRefund.Focus()
            Exit Sub
        ElseIf txtPayRefund.Text <> -1 * lvReturns.SelectedItems(0).SubItems(4).Text Then
            MsgBox("Refund amount should be equal to credit amount")
            txtPayRefund.Focus()
            Exit Sub
        Else
            Dim dblDueAmount As Double = lvReturns.SelectedItems(0).SubItems(4).Text
            Dim dblPay As Double = txtPayRefund.Text
            Dim lInvoiceID As Long = lvReturns.SelectedItems(0).SubItems(1).Text
            Dim sCustomerName As String = lvReturns.SelectedItems(0).SubItems(2).Text

            Dim oDB As New DBConn
            Try
                oDB.Open()
                oDB.BeginTransaction()
                Dim lTransactionID As Long = GetNewTransactionID(oDB)
                ' Lowering PaidAmount by the refund brings the invoice back to its total: total
                ' 100, paid 120, refund 20 leaves paid 100, and the invoice moves to the closed
                ' list.
                oDB.ExecuteNonQuery("Update [Sales] Set PaidAmount=PaidAmount-" & dblPay & " Where SaleID=" & lInvoiceID)
                ' The SaleReturn row with the same SaleID gets the refund added to its paid
                ' amount, which lowers the due shown in the sale-returns list.
                oDB.ExecuteNonQuery("Update [SaleReturn] Set PaidAmount=PaidAmount+" & dblPay & " Where SaleID=" & lInvoiceID)
                oDB.ExecuteNonQuery("Update Customers Set Balance = Balance + " & dblPay & " Where Name='" & Replace(sCustomerName, "'", "''") & "'")
                oDB.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(lTransactionID, Now(), cmbAccountsDebit.SelectedItem, GetSourceName(Sources.Invoice_Refund), lInvoiceID, GetSourceName(Sources.Invoice_Refund), dblPay, 0), True)
                oDB.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue-" & dblPay & " Where AccountName='" + cmbAccountsDebit.SelectedItem + "'")
                oDB.CommitTransaction()
                MsgBox("Amount Refunded.")
                Call LoadForm()
            Catch ex As Exception
                oDB.RollbackTransaction()
                If ex.Message.StartsWith("Violation of PRIMARY KEY") Then
                    MsgBox("This Invoice already exists. Please press the Reset button to enter a new Invoice.")
                Else
                    MsgBox(ex.Message)
                End If
            Finally
                oDB.Close()
            End Try
        End If
    End Sub
    Private Sub TextBox1_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    ''' <summary>
    ''' Opens the sale return in view mode with the sale-return button hidden. SubItems(1) is the
    ''' SaleID from the SaleReturn table.
    ''' </summary>
    Private Sub lvSaleReturns_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvSaleReturns.DoubleClick
        If lvSaleReturns.SelectedItems.Count > 0 Then
            Dim sADID As String = lvSaleReturns.SelectedItems(0).SubItems(1).Text
            Dim objADSvc As NewSalePharma
            Cursor = LoadingCursor
            objADSvc = New NewSalePharma
            objADSvc.bShowSaleReturnButton = False
            objADSvc.bReturnsRegister = Me.bReturnsRegister
            objADSvc.bViewMode = True
            objADSvc.InvoiceID = CLng(sADID)
            objADSvc.MdiParent = MDIMain
            objADSvc.Show()
            Call objADSvc.Activate()
            Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Exports every sale joined with its detail lines and customer name to a file the user picks.
    ''' The register's date and customer filters are not applied.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim dlg As New SaveFileDialog

        dlg.Filter = "Excel Files (*.xls)|*.xls|All files (*.*)|*.*"
        dlg.AddExtension = True
        dlg.RestoreDirectory = True
        dlg.Title = "Where do you want to save the Report?"
        dlg.ShowHelp = True
        dlg.OverwritePrompt = True
        ' The dialog result is not checked. Cancelling leaves FileName empty, and the next test
        ' catches that.
        dlg.ShowDialog()

        Dim strFileName As String = dlg.FileName

        If strFileName Is Nothing Or strFileName = "" Then
            'Cancel button
            Exit Sub
        End If

        Dim objDB As New DBConn
        Dim strQry As String = ""

        Dim ds As New DataSet

        ' The inner joins drop any sale that has no detail lines or no matching customer. Each
        ' detail line becomes one row, repeating its sale's columns.
        strQry += "select A.*, B.*, C.Name from Sales A inner join Salesdetail B on A.SaleID=B.SaleID Inner Join Customers C on A.CustomerCode=C.Code"


        Try
            objDB.Open()
            objDB.FillDataSet(ds, "Data", strQry)
        Catch ex As Exception
            MsgBox(ex.Message)
            ' Exit Sub inside Catch still runs the Finally block, so the connection is closed
            ' before leaving.
            Exit Sub
        Finally
            objDB.Close()
            Cursor = Cursors.Default
        End Try

        Try
            ' Hands the filled DataSet and the chosen path to the Excel export. Its errors are
            ' shown in a message box and not rethrown.
            Excel.ExcelSummary.ExportToExcel_Fast(ds, strFileName)
            MsgBox("Export Done!")
        Catch Exex As Exception
            MsgBox(Exex.Message)
        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If lvOpenBill.SelectedItems.Count = 0 Then MsgBox("Please select some invoice") : Exit Sub

    End Sub
End Class
