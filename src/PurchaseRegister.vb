' Shows a supplier purchase register in four lists: purchase returns, open bills that still owe
' money, overpaid bills that carry a debit, and settled bills. Each list is filtered either by one
' document number or by a date range, and optionally by one supplier. LoadForm resets the dates
' and the supplier list, then calls PopulatePurchasesRegister, which fills one table per list in a
' shared DataSet, totals each table into text boxes and binds it to its list view. Paying an open
' bill or receiving a refund on an overpaid bill updates the bill, the supplier balance, the
' transaction log and the account in one database transaction, then reruns LoadForm.
' Double-clicking a row opens the matching bill or return form in view mode, and a button exports
' every bill line to an Excel file.
Imports System.Data.SqlServerCe
Imports DevExpress.XtraEditors
Public Class PurchaseRegister

    ''' <summary>
    ''' Holds the four tables PRs, OpenBills, BillsWithDebits and ClosedBills by name. The list
    ''' views and the totals read them after each refill.
    ''' </summary>
    Dim dsPurchasesRegister As DataSet
    ''' <summary>
    ''' Shared by PopulatePurchasesRegister, which rebuilds it four times in a row. The export
    ''' handler declares its own local Query, which hides this field.
    ''' </summary>
    Dim Query As String
    Private Sub PurchaseRegister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadForm()
    End Sub
    Public Sub LoadForm()
        'for general retail remove this tab
        TabControl1.TabPages.Remove(tpReturns)

        ' A new DataSet is created on every LoadForm, including the reloads after a payment or
        ' refund, so no table survives from the previous run.
        dsPurchasesRegister = New DataSet
        ' The default window covers the last month up to today.
        dtpFromDate.Value = Today.AddMonths(-1)
        dtpToDate.Value = Today
        ' PopulateSuppliers clears the combo, so SelectedIndex is -1 afterwards. On reload the
        ' register therefore fills here only when chkAll is checked; otherwise the "select some
        ' supplier" message appears.
        PopulateSuppliers()
        PopulatePurchasesRegister()
    End Sub
    ''' <summary>
    ''' Lists only suppliers whose IsActive is 1, sorted by name. The selection handler later maps
    ''' the chosen name back to a supplier code.
    ''' </summary>
    Public Sub PopulateSuppliers()
        cmbSuppliers.Items.Clear()

        Dim db As New DBConn
        Try
            db.Open()
            Dim reader As SqlCeDataReader = db.ExecuteReader("Select Name From Suppliers Where IsActive=1 Order By Name")
            While reader.Read
                cmbSuppliers.Items.Add(reader("Name"))
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            db.Close()
        End Try
    End Sub
    Public Sub PopulatePurchasesRegister()
        ' purchase orders grid has totamount, due amount
        'open bills grid shows only positive due amount
        'When clicked on any of the three grids, it should redirect to bill screen in view mode
        If chkAll.Checked = False And cmbSuppliers.SelectedIndex = -1 Then
            MsgBox("Please select some supplier")
            Exit Sub
        End If

        Dim SupplierCode As String = String.Empty
        If chkAll.Checked = False Then
            Try
                SupplierCode = txtSupplierCode.Text
            Catch ex As Exception
            End Try
        End If

        Dim db As New DBConn
        Try
            db.Open()

            ' Removes all rows from every table already in the DataSet, so a repeat Show does not
            ' mix the previous run's rows with the new ones.
            dsPurchasesRegister.Clear()

            'got uer input, attach it to the query string
            Query = "Select Replace(convert(nvarchar(20), A.ReturnDate, 106), ' ', '-') As ReturnDate, " & _
            "A.PRID, A.SupplierInvoiceNo, B.Name As Supplier, Cast(A.TotalAmount AS Money) As TotalAmount " & _
            "From PurchaseReturn A INNER JOIN Suppliers B ON A.SupplierCode=B.Code"

            ' A document number overrides the date and supplier filters entirely, and that branch
            ' adds no ORDER BY. A non-numeric number makes CLng throw, the outer Catch shows the
            ' message, and no list is refilled.
            If txtNo.Text <> String.Empty Then
                Query = Query & " Where A.PRID=" & CLng(txtNo.Text)
            Else
                ' The upper bound is the day after the To date with a strict less-than. For
                ' example, From D1 to D2 keeps rows at any time of day on D2, because the test is
                ' less than the start of D2+1.
                Query = Query & " Where A.ReturnDate >= '" & CStandardDate(dtpFromDate.Value) & _
                "' And A.ReturnDate < '" & CStandardDate(dtpToDate.Value.AddDays(1)) & "' "
                If chkAll.Checked = False Then
                    ' Single quotes in the code are doubled, so a code such as O'B becomes O''B
                    ' inside the literal.
                    Query &= " And A.SupplierCode='" & Replace(txtSupplierCode.Text, "'", "''") & "'"
                End If
                Query &= " ORDER BY A.ReturnDate, A.PRID"
            End If
            db.FillDataSet(dsPurchasesRegister, "PRs", Query)

            Dim TotAmount As Double = 0
            Dim TotDue As Double = 0
            Try
                ' Compute returns DBNull on an empty table, and assigning that to a Double throws.
                ' The empty Catch then leaves the total at 0.
                TotAmount = dsPurchasesRegister.Tables("PRs").Compute("Sum(TotalAmount)", "")
                ' The returns query selects no DueAmount column, so this Compute throws. TotDue
                ' stays 0, while TotAmount keeps the sum computed just before.
                TotDue = dsPurchasesRegister.Tables("PRs").Compute("Sum(DueAmount)", "")
            Catch ex As Exception
            End Try
            txtPRAmount.Text = TotAmount.ToString("N2")
            txtPRDueAmount.Text = TotDue.ToString("N2")

            'got uer input, attach it to the query string
            Query = "Select Replace(convert(nvarchar(20), A.PurchaseDate, 106), ' ', '-') As PurchaseDate, " & _
            "A.POID, A.SupplierInvoiceNo, B.Name As Supplier, Cast(A.TotalAmount AS Money) As TotalAmount, " & _
            "Cast(A.TotalAmount-A.AppliedAmount AS Money) As DueAmount From PurchaseBill A INNER JOIN Suppliers B ON A.SupplierCode=B.Code"

            If txtNo.Text <> String.Empty Then
                ' An open bill has more than 0.5 left unapplied. For example, total 100 with 99.4
                ' applied leaves 0.6 and counts as open, while 99.6 applied leaves 0.4 and does
                ' not.
                Query = Query & " Where (A.TotalAmount - A.AppliedAmount) > 0.5 And A.POID=" & CLng(txtNo.Text)
            Else
                Query = Query & " Where (A.TotalAmount - A.AppliedAmount) > 0.5 And A.PurchaseDate >= '" & CStandardDate(dtpFromDate.Value) & _
                "' And A.PurchaseDate < '" & CStandardDate(dtpToDate.Value.AddDays(1)) & "' "
                If chkAll.Checked = False Then
                    Query &= " And A.SupplierCode='" & Replace(txtSupplierCode.Text, "'", "''") & "'"
                End If
                Query &= " ORDER BY A.PurchaseDate, A.POID"
            End If
            db.FillDataSet(dsPurchasesRegister, "OpenBills", Query)

            Dim totAmount1 As Double = 0
            Dim totDue1 As Double = 0
            Try
                totAmount1 = dsPurchasesRegister.Tables("OpenBills").Compute("Sum(TotalAmount)", "")
                totDue1 = dsPurchasesRegister.Tables("OpenBills").Compute("Sum(DueAmount)", "")
            Catch ex As Exception
            End Try
            txtOpenBillAmount.Text = totAmount1.ToString("N2")
            txtOpenBillDueAmount.Text = totDue1.ToString("N2")

            'got uer input, attach it to the query string
            Query = "Select Replace(convert(nvarchar(20), A.PurchaseDate, 106), ' ', '-') As PurchaseDate, " & _
            "A.POID, A.SupplierInvoiceNo, B.Name As Supplier, Cast(A.TotalAmount AS Money) As TotalAmount, " & _
            "Cast(A.TotalAmount-A.AppliedAmount AS Money) As DebitAmount " & _
            "From PurchaseBill A INNER JOIN Suppliers B ON A.SupplierCode=B.Code"


            If txtNo.Text <> String.Empty Then
                ' A debit bill has more applied than its total by over 0.5. DebitAmount, computed
                ' as total minus applied, is therefore negative; for example, total 100 with 130
                ' applied gives -30.
                Query = Query & " Where (A.AppliedAmount - A.TotalAmount) > 0.5 And A.POID=" & CLng(txtNo.Text)
            Else
                Query = Query & " Where (A.AppliedAmount - A.TotalAmount) > 0.5 And A.PurchaseDate >= '" & CStandardDate(dtpFromDate.Value) & _
                "' And A.PurchaseDate < '" & CStandardDate(dtpToDate.Value.AddDays(1)) & "' "
                If chkAll.Checked = False Then
                    Query &= " And A.SupplierCode='" & Replace(txtSupplierCode.Text, "'", "''") & "'"
                End If
                Query &= " ORDER BY A.PurchaseDate, A.POID"
            End If
            db.FillDataSet(dsPurchasesRegister, "BillsWithDebits", Query)

            Dim Amount As Double = 0
            Dim DebitAmount As Double = 0
            Try
                Amount = dsPurchasesRegister.Tables("BillsWithDebits").Compute("Sum(TotalAmount)", "")
                DebitAmount = dsPurchasesRegister.Tables("BillsWithDebits").Compute("Sum(DebitAmount)", "")
            Catch ex As Exception
            End Try
            txtBillAmount.Text = Amount.ToString("N2")
            txtBillDebitAmount.Text = DebitAmount.ToString("N2")


            'got uer input, attach it to the query string
            Query = "Select Replace(convert(nvarchar(20), A.PurchaseDate, 106), ' ', '-') As PurchaseDate, A.POID, A.SupplierInvoiceNo, " & _
            "B.Name As Supplier, Cast(A.TotalAmount AS Money) As TotalAmount From PurchaseBill A " & _
            "INNER JOIN Suppliers B ON A.SupplierCode=B.Code"

            If txtNo.Text <> String.Empty Then
                ' A closed bill is within 0.5 either way. All three bill tests are strict, so a
                ' bill off by exactly 0.5 appears in none of the three lists.
                Query = Query & " Where abs(A.AppliedAmount - A.TotalAmount) < 0.5 And A.POID=" & CLng(txtNo.Text)
            Else
                Query = Query & " Where abs(A.AppliedAmount - A.TotalAmount) < 0.5 And A.PurchaseDate >= '" & CStandardDate(dtpFromDate.Value) & _
                "' And A.PurchaseDate < '" & CStandardDate(dtpToDate.Value.AddDays(1)) & "' "
                If chkAll.Checked = False Then
                    Query &= " And A.SupplierCode='" & Replace(txtSupplierCode.Text, "'", "''") & "'"
                End If
                Query &= " ORDER BY A.PurchaseDate, A.POID"
            End If
            db.FillDataSet(dsPurchasesRegister, "ClosedBills", Query)

            Dim totAmount3 As Double = 0
            Try
                totAmount3 = dsPurchasesRegister.Tables("ClosedBills").Compute("Sum(TotalAmount)", "")
            Catch ex As Exception
            End Try
            ' Unlike the other totals, this uses "0.00", so no group separators are shown; for
            ' example, 12345.6 displays as 12345.60.
            txtClosedBillAmount.Text = totAmount3.ToString("0.00")

            'populate lists and apply color code
            FillListView(lvOpenBill, New DataView(dsPurchasesRegister.Tables("OpenBills")), Color.LightYellow, 3, 160, 0, False)
            FillListView(lvReturns, New DataView(dsPurchasesRegister.Tables("BillsWithDebits")), Color.LightYellow, 3, 200, 0, False)
            FillListView(lvClosedBills, New DataView(dsPurchasesRegister.Tables("ClosedBills")), Color.LightYellow, 3, 200, 0, False)

            FillListView(lvPurchaseReturns, New DataView(dsPurchasesRegister.Tables("PRs")), Color.LightYellow, 3, 160, 0, False)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, GStrTitle)
        Finally
            db.Close()
        End Try
    End Sub

    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSupplierCode.TextChanged

    End Sub

    Private Sub btnAllBillsReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Converts the selected supplier name into its code in txtSupplierCode, which the register
    ''' queries then filter on. Exit Sub inside Catch still runs the Finally, so the connection is
    ''' closed.
    ''' </summary>
    Private Sub cmbSuppliers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSuppliers.SelectedIndexChanged
        Dim db As New DBConn
        Try
            db.Open()
            txtSupplierCode.Text = db.ExecuteScalar("Select [Code] From Suppliers Where Name='" + Replace(CStr(cmbSuppliers.SelectedItem), "'", "''") + "'")
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        Finally
            db.Close()
        End Try
    End Sub


    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        ' PopulatePurchasesRegister catches its own errors, so control always returns here and the
        ' cursor is restored.
        Me.Cursor = LoadingCursor
        PopulatePurchasesRegister()
        Me.Cursor = Cursors.Default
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
        Me.Close()
    End Sub

    ''' <summary>
    ''' Column 1 of the open bills list is the POID, which is passed to the bill form.
    ''' </summary>
    Private Sub lvOpenBill_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvOpenBill.DoubleClick
        If lvOpenBill.SelectedItems.Count > 0 Then
            Dim id As String = lvOpenBill.SelectedItems(0).SubItems(1).Text

            Me.Cursor = LoadingCursor

            ' Declared without a type, obj is late bound. The same property sets then work on
            ' whichever bill form the business type selects, and they are resolved at run time.
            Dim obj
            If BusinessType = BusinessTypes.GeneralRetail Then
                obj = New PurchaseBill
            Else
                obj = New PurchaseBillPharma
            End If

            ' These properties are set before Show, so they are already in place when the form's
            ' Load runs.
            obj.bViewMode = True
            obj.PurchaseOrderID = id
            obj.MdiParent = MDIMain
            obj.Show()
            obj.Activate()

            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the open bills handler, applied to the overpaid bills list.
    ''' </summary>
    Private Sub lvReturns_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvReturns.DoubleClick
        If lvReturns.SelectedItems.Count > 0 Then
            Dim id As String = lvReturns.SelectedItems(0).SubItems(1).Text

            Me.Cursor = LoadingCursor

            Dim obj
            If BusinessType = BusinessTypes.GeneralRetail Then
                obj = New PurchaseBill
            Else
                obj = New PurchaseBillPharma
            End If

            obj.bViewMode = True
            obj.PurchaseOrderID = id
            obj.MdiParent = MDIMain
            obj.Show()
            obj.Activate()

            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Same flow again, for settled bills.
    ''' </summary>
    Private Sub lvClosedBills_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvClosedBills.DoubleClick
        If lvClosedBills.SelectedItems.Count > 0 Then
            Dim id As String = lvClosedBills.SelectedItems(0).SubItems(1).Text

            Me.Cursor = LoadingCursor

            Dim obj
            If BusinessType = BusinessTypes.GeneralRetail Then
                obj = New PurchaseBill
            Else
                obj = New PurchaseBillPharma
            End If

            obj.bViewMode = True
            obj.PurchaseOrderID = id
            obj.MdiParent = MDIMain
            obj.Show()
            obj.Activate()

            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub cmbAccountsDebit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAccountsDebit.SelectedIndexChanged

    End Sub

    Private Sub txtPayRefund_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPayAmount.TextChanged

    End Sub

    Private Sub btnPayBill_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayBill.Click
        ' Validation runs in order: a bill must be selected, an account chosen, and a non-zero
        ' numeric amount entered that does not exceed the bill's due amount in column 5.
        If lvOpenBill.SelectedItems.Count = 0 Then
            MsgBox("Please select some bill")
            Exit Sub
        End If
        If cmbAccountsDebit.SelectedIndex = -1 Then
            MsgBox("Please select some account")
            cmbAccountsDebit.Focus()
            Exit Sub
        End If
        If txtPayAmount.Text = "" OrElse Not IsNumeric(txtPayAmount.Text) OrElse CDbl(txtPayAmount.Text) = 0 Then
            MsgBox("Please enter paid amount")
            txtPayAmount.Focus()
            Exit Sub
        End If
        ' For example, with a due amount of 250, 300 is rejected while 250 is accepted and moves
        ' the bill to the closed list on reload.
        If CDbl(txtPayAmount.Text) > CDbl(lvOpenBill.SelectedItems(0).SubItems(5).Text) Then
            MsgBox("Paid amount should be less than or equal to due amount")
            txtPayAmount.Focus()
            Exit Sub
        End If
        Dim PBDueAmount As Double = CDbl(lvOpenBill.SelectedItems(0).SubItems(5).Text)
        Dim PaidAmount As Double = CDbl(txtPayAmount.Text)
        Dim POID As Long = CLng(lvOpenBill.SelectedItems(0).SubItems(1).Text)
        Dim SupplierName As String = lvOpenBill.SelectedItems(0).SubItems(3).Text

        Dim db As New DBConn
        Try
            db.Open()
            ' The four writes below share one transaction, so a failure in any of them rolls back
            ' all of them, and the bill, the supplier, the log and the account stay consistent.
            db.BeginTransaction()
            Dim TransID As Long = GetNewTransactionID(db)


            ' Raising AppliedAmount by the payment lowers the due amount. Paying 100 on a due of
            ' 250 leaves 150, which stays above 0.5, so the bill is still listed as open.
            db.ExecuteNonQuery("Update PurchaseBill Set AppliedAmount=AppliedAmount+" & PaidAmount & " Where POID=" & POID)
            ' The supplier row is matched by the name shown in the list, with quotes doubled.
            db.ExecuteNonQuery("Update Suppliers Set Balance = Balance + " & PaidAmount & " Where Name='" & Replace(SupplierName, "'", "''") & "'")

            ' The paid amount goes in the first amount argument and zero in the second, the
            ' reverse of the refund call.
            db.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(TransID, Now, cmbAccountsDebit.SelectedItem, GetSourceName(Sources.Pay_Bill), POID.ToString(), GetSourceName(Sources.Pay_Bill), PaidAmount, 0), True)

            ' The payment is taken out of the chosen account.
            db.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue-" & PaidAmount & " Where AccountName='" + cmbAccountsDebit.SelectedItem + "'")

            db.CommitTransaction()
            MsgBox("Amount Paid.")

            ' Reloading clears the supplier selection, so the lists refresh here only when chkAll
            ' is checked.
            LoadForm()
        Catch ex As Exception
            ' Every error undoes the transaction. Only a primary key violation gets its own
            ' message.
            db.RollbackTransaction()
            If ex.Message.StartsWith("Violation of PRIMARY KEY") Then
                MsgBox("This Invoice already exists. Please press the Reset button to enter a new Invoice.")
            Else
                MsgBox(ex.Message)
            End If
        Finally
            db.Close()
        End Try

    End Sub

    Private Sub btnReceiveRefund_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReceiveRefund.Click
        If lvReturns.SelectedItems.Count = 0 Then
            MsgBox("Please select some bill")
            Exit Sub
        End If
        If cmbAccounts.SelectedIndex = -1 Then
            MsgBox("Please select some account")
            cmbAccounts.Focus()
            Exit Sub
        End If
        If txtReceiveRefund.Text = "" OrElse Not IsNumeric(txtReceiveRefund.Text) OrElse CDbl(txtReceiveRefund.Text) = 0 Then
            MsgBox("Please enter refund amount")
            txtReceiveRefund.Focus()
            Exit Sub
        End If
        ' The refund must exactly equal the overpaid amount. DebitAmount is negative, so a debit
        ' of -30 requires a refund of 30.
        If CDbl(txtReceiveRefund.Text) <> -1 * CDbl(lvReturns.SelectedItems(0).SubItems(5).Text) Then
            MsgBox("Refund amount should be equal to debit amount")
            txtReceiveRefund.Focus()
            Exit Sub
        End If
        Dim RefundAmount As Double = CDbl(txtReceiveRefund.Text)
        Dim POID As Long = CLng(lvReturns.SelectedItems(0).SubItems(1).Text)
        Dim SupplierName As String = lvReturns.SelectedItems(0).SubItems(3).Text

        Dim db As New DBConn
        Try
            db.Open()
            db.BeginTransaction()
            Dim TransID As Long = GetNewTransactionID(db)

            ' Lowering AppliedAmount by the refund brings it back to the bill total. For example,
            ' 130 minus 30 against a total of 100 leaves a difference of 0, and the bill moves to
            ' the closed list.
            db.ExecuteNonQuery("Update PurchaseBill Set AppliedAmount=AppliedAmount-" & RefundAmount & " Where POID=" & POID)
            ' The supplier balance and the account move opposite to a payment: the balance falls
            ' and the account rises by the refund.
            db.ExecuteNonQuery("Update Suppliers Set Balance = Balance - " & RefundAmount & " Where Name='" & Replace(SupplierName, "'", "''") & "'")

            ' The refund goes in the second amount argument, with zero in the first.
            db.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(TransID, Now, cmbAccounts.SelectedItem, GetSourceName(Sources.Bill_Refund), POID.ToString(), GetSourceName(Sources.Bill_Refund), 0, RefundAmount), True)

            db.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue+" & RefundAmount & " Where AccountName='" + cmbAccounts.SelectedItem + "'")

            db.CommitTransaction()
            MsgBox("Amount Refunded.")

            LoadForm()
        Catch ex As Exception
            db.RollbackTransaction()
            If ex.Message.StartsWith("Violation of PRIMARY KEY") Then
                MsgBox("This Invoice already exists. Please press the Reset button to enter a new Invoice.")
            Else
                MsgBox(ex.Message)
            End If
        Finally
            db.Close()
        End Try
    End Sub

    Private Sub lvPurchaseReturns_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvPurchaseReturns.DoubleClick
        If lvPurchaseReturns.SelectedItems.Count > 0 Then
            Dim id As String = lvPurchaseReturns.SelectedItems(0).SubItems(1).Text

            Me.Cursor = LoadingCursor

            ' Returns always open in the same form, whatever the business type. PRID is numeric,
            ' so a non-numeric cell would make CLng throw.
            Dim obj As PurchaseReturn
            obj = New PurchaseReturn

            obj.bViewMode = True
            obj.PRID = CLng(id)
            obj.MdiParent = MDIMain
            obj.Show()
            obj.Activate()

            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Create an instance of SaveFileDialog Class
        Dim Dlg As SaveFileDialog = New SaveFileDialog
        ' When the dialog is cancelled, FileName stays empty and the export is skipped.
        Dlg.Filter = "Excel Files (*.xls)|*.xls|All files (*.*)|*.*" ' File type filter init with extension allowed
        Dlg.AddExtension = True ' Define add extension to True
        Dlg.RestoreDirectory = True ' Define restore Directory to True
        Dlg.Title = "Where do you want to save the Report?" ' Define the title of the specify 'File Location' window
        Dlg.ShowHelp = True ' Show the Help button on the window
        Dlg.OverwritePrompt = True ' make sure when you have the same file name, it display and ask for the overwirte confirmation
        Dlg.ShowDialog() ' Display the SaveFileDialog

        Dim FileName As String = Dlg.FileName ' Get the File Name from the window

        If FileName Is Nothing Or FileName = "" Then
        Else

            Dim db As New DBConn
            Dim Query As String = ""
            Dim DS As New DataSet
            ' The export covers every bill joined to its detail lines and supplier name, without
            ' the date, supplier or number filters on the screen.
            Query += "select A.*, B.*, C.Name from purchasebill A inner join purchasebilldetail B on A.POID=B.POID " & _
            "Inner Join Suppliers C on A.supplierCode=C.Code"

            Try
                db.Open()
                db.FillDataSet(DS, "Data", Query)
            Catch ex As Exception
                MsgBox(ex.Message)
                ' Exit Sub still runs the Finally, so the connection is closed before nothing is
                ' written.
                Exit Sub
            Finally
                db.Close()
                Me.Cursor = Cursors.Default
            End Try

            Try
                ' Runs only after the DataSet was filled, because any fill error already left the
                ' method.
                Excel.ExcelSummary.ExportToExcel_Fast(DS, FileName)

                MsgBox("Export Done!")
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

End Class
