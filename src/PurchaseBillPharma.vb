' Records a supplier purchase bill in a pharmacy-style stock system, and can also show a stored
' bill read-only. The user builds a grid of product lines through the entry controls:
' AddToGridView validates them, adds to an existing row with the same code or appends a new row,
' and the grid's row events keep the total and paid boxes current through UpdateTotals. Saving
' writes everything inside one database transaction: the bill, its detail rows, each product's
' last prices, stock and value, expiry batches, the supplier balance, a payment row and the
' account transactions. The trade and retail price boxes compute each other from the discount
' percentages, and two flags stop their TextChanged handlers from triggering each other. For view
' mode, callers set bViewMode and PurchaseOrderID before the form loads.
Imports System.Data.SqlServerCe

Public Class PurchaseBillPharma

    ''' <summary>
    ''' Shared query text used by PopulateGrid; btnSave_Click declares its own local Query, which
    ''' hides this field.
    ''' </summary>
    Private Query As String
    Private DSPurchaseOrder As DataSet
    ''' <summary>
    ''' Only PopulateGrid uses this reader; the populate and lookup methods each declare their own
    ''' local reader.
    ''' </summary>
    Private rdr As SqlCeDataReader

    ''' <summary>
    ''' Load reads this flag once, so it must be set before the form is shown, and changing it later
    ''' has no effect.
    ''' </summary>
    Public bViewMode As Boolean = False
    Public bShowPurchaseReturnButton As Boolean = True
    ''' <summary>
    ''' Used only in view mode, where it is passed to PopulateGrid and concatenated into the SQL
    ''' text as the bill number.
    ''' </summary>
    Public PurchaseOrderID As Long = -1

    ''' <summary>
    ''' Each price handler sets its own flag while it writes into the other box, and the other
    ''' handler checks that flag and skips its own calculation; without the guard, a trade edit
    ''' would recompute retail, which would recompute trade, and so on.
    ''' </summary>
    Private txtRetailPriceTextChanging As Boolean = False
    Private txtTradePriceTextChanging As Boolean = False

    ''' <summary>
    ''' These indexes must match the order in which Load adds the columns and the order of values
    ''' passed to Rows.Add in PopulateGrid and CreateCells in AddToGridView, because btnSave_Click
    ''' reads cells by these numbers.
    ''' </summary>
    Private Enum GridColumns
        ProductCode = 0
        Name = 1
        PackQuantity = 2
        Type = 3
        Quantity = 4
        FixedDiscount = 5
        ExtraDiscount = 6
        RetailPrice = 7
        TradePrice = 8
        LineTotal = 9
        BatchNo = 10
        ExpiryDate = 11
    End Enum

#Region "Utility Functions"
    ''' <summary>
    ''' Lists only active suppliers, sorted by name; the combo holds names only, and
    ''' cmbSuppliers_SelectedIndexChanged maps the chosen name back to a supplier code.
    ''' </summary>
    Public Sub PopulateSuppliers()

        cmbSuppliers.Items.Clear()

        Dim db As New DBConn

        Try

            db.Open()

            Dim rdr As SqlServerCe.SqlCeDataReader = db.ExecuteReader("Select Name From Suppliers Where IsActive=1 Order By Name")

            While rdr.Read
                cmbSuppliers.Items.Add(rdr("Name"))
            End While

            rdr.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            db.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Fills the product name combo with active products sorted by name; PopulateProductInfoByName
    ''' later resolves the chosen name to a code.
    ''' </summary>
    Public Sub PopulateProducts()

        cmbProducts.Items.Clear()

        Dim db As New DBConn

        Try

            db.Open()

            Dim rdr As SqlServerCe.SqlCeDataReader = db.ExecuteReader("Select Name From ProductsManager Where IsActive=1 Order By Name ")

            While rdr.Read
                cmbProducts.Items.Add(rdr("Name"))
            End While

            rdr.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            db.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Runs two queries on one connection: the first loads the bill's detail lines in RowID order,
    ''' the second fills the header fields and the supplier selection. POID is concatenated into the
    ''' SQL, so it must be a numeric string.
    ''' </summary>
    Private Sub PopulateGrid(ByVal POID As String)

        Dim db As New DBConn
        Dim tempString As String
        Try


            db.Open()

            Query = "  Select ProductCode, [Name], PackQuantity, Type, Quantity, FixedDiscount, ExtraDiscount, RetailPrice, TradePrice, Amount AS [LineTotal], BatchNo, ExpiryDate"
            Query &= " From (Select * From PurchaseBillDetail) D Inner Join ProductsManager P ON P.Code=D.ProductCode"
            Query &= " Where POID = " & POID
            Query &= " Order By RowID"

            rdr = db.ExecuteReader(Query)

            ' Each Rows.Add raises RowsAdded, which runs UpdateTotals and overwrites both amount
            ' boxes; the header query below runs afterwards, so the stored TotalAmount and
            ' AppliedAmount are what finally shows.
            While rdr.Read

                ' A null expiry shows as an empty cell; a date shows as, for example, 05-Mar-2026,
                ' which is the same format AddToGridView writes.
                tempString = String.Empty
                If rdr("ExpiryDate") IsNot DBNull.Value Then
                    Dim wdie As DateTime = CDate(rdr("ExpiryDate"))
                    tempString = wdie.ToString("dd-MMM-yyyy")
                Else
                    tempString = String.Empty
                End If

                ' Prices and discounts are formatted with N2, so 1234.5 shows as 1,234.50 where
                ' the culture groups thousands with commas; the order of values follows
                ' GridColumns.
                dgvPurchase.Rows.Add(rdr("ProductCode"), rdr("Name"), rdr("PackQuantity"), rdr("Type"), rdr("Quantity"), CDbl(rdr("FixedDiscount")).ToString("N2"), CDbl(rdr("ExtraDiscount")).ToString("N2"), CDbl(rdr("RetailPrice")).ToString("N2"), CDbl(rdr("TradePrice")).ToString("N2"), CDbl(rdr("LineTotal")).ToString("N2"), rdr("BatchNo"), tempString)

            End While

            rdr.Close()

            Query = "  Select PO.*, S.Name From (Select * From PurchaseBill) PO Inner Join Suppliers S ON S.Code=PO.SupplierCode Where POID=" & POID.ToString

            rdr = db.ExecuteReader(Query)

            While rdr.Read

                txtTotalAmount.Text = CDbl(rdr("TotalAmount")).ToString("N2")
                txtPaidToday.Text = CDbl(rdr("AppliedAmount")).ToString("N2")
                txtPONo.Text = POID.ToString
                txtSupplierCode.Text = rdr("SupplierCode")
                txtSupplierInvNo.Text = rdr("SupplierInvoiceNo")
                dtpDate.Value = CDate(rdr("PurchaseDate"))

                ' This works only because Load calls PopulateSuppliers before PopulateGrid;
                ' setting the item fires cmbSuppliers_SelectedIndexChanged, which looks the
                ' supplier code up again by name.
                cmbSuppliers.SelectedItem = rdr("Name")

            End While

            rdr.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, GStrTitle)
        Finally
            db.Close()
            Me.Cursor = Cursors.Default
        End Try


    End Sub
    ''' <summary>
    ''' Returns the largest POID plus one, or 1 when PurchaseBill is empty. If an exception is
    ''' shown, the function ends without a Return and yields 0.
    ''' </summary>
    Public Function GetNewPOID() As Long

        Dim db As New DBConn

        Try

            db.Open()

            Return db.ExecuteScalar("Select case when Max(POID) is null then 1 else Max(POID)+1 end From PurchaseBill")


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            db.Close()
        End Try

    End Function
    ''' <summary>
    ''' Multiplies the two numbers around an x or X, so "10x3" gives 30. A value with no separator
    ''' throws IndexOutOfRangeException, and a part that is not a number makes CInt throw.
    ''' </summary>
    Public Function GetNoOfItemsAgainstPackQuantity(ByVal PackQuantity As String) As Integer

        Dim CharSeparators() As Char = New Char() {"x"c, "X"c}

        Dim NoOfItems As Integer = CInt(PackQuantity.Split(CharSeparators)(0)) * CInt(PackQuantity.Split(CharSeparators)(1))

        Return NoOfItems


    End Function

#End Region

#Region "Form Events"
    ''' <summary>
    ''' The order of steps matters here: the grid columns must exist before PopulateGrid adds rows,
    ''' and the suppliers must be listed before PopulateGrid selects one.
    ''' </summary>
    Private Sub PurchaseOrder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' This default fixed discount feeds the price calculations in the trade and retail
        ' TextChanged handlers.
        txtFixedDiscount.Text = "15"
        cmbAccounts.SelectedIndex = 0
        cmbAccounts.Enabled = False
        ' The type selection decides whether product lookups fetch the pack or the loose sale
        ' price; a price is fetched only when the item text is PACK in any case.
        cmbType.SelectedIndex = 1
        PopulateProducts()

        dgvPurchase.Columns.Add("ProductCode", "Product Code")
        dgvPurchase.Columns.Add("ProductName", "Name")
        dgvPurchase.Columns.Add("PackQuantity", "Pack Quantity")
        dgvPurchase.Columns.Add("Type", "Type")
        dgvPurchase.Columns.Add("Quantity", "Quantity")
        dgvPurchase.Columns.Add("FixedDiscount", "Fixed Discount (%)")
        dgvPurchase.Columns.Add("ExtraDiscount", "Extra Discount (%)")
        dgvPurchase.Columns.Add("RetailPrice", "Retail Price")
        dgvPurchase.Columns.Add("TradePrice", "Trade Price")
        dgvPurchase.Columns.Add("LineTotal", "Line Total")
        dgvPurchase.Columns.Add("BatchNo", "Batch No.")
        dgvPurchase.Columns.Add("ExpiryDate", "Expiry Date")

        dgvPurchase.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        dgvPurchase.ColumnHeadersHeight = 50
        dgvPurchase.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgvPurchase.Columns("ProductCode").Width = 80
        dgvPurchase.Columns("ProductName").Width = 200
        dgvPurchase.Columns("PackQuantity").Width = 65
        dgvPurchase.Columns("Type").Width = 65
        dgvPurchase.Columns("Quantity").Width = 65
        dgvPurchase.Columns("FixedDiscount").Width = 65
        dgvPurchase.Columns("ExtraDiscount").Width = 65
        dgvPurchase.Columns("RetailPrice").Width = 65
        dgvPurchase.Columns("TradePrice").Width = 65
        dgvPurchase.Columns("LineTotal").Width = 65
        dgvPurchase.Columns("BatchNo").Width = 65
        dgvPurchase.Columns("ExpiryDate").Width = 70

        For Each Col As DataGridViewColumn In dgvPurchase.Columns
            Col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' Every column is read-only, so lines change only through AddToGridView or by removing
        ' rows.
        For Each Col As DataGridViewColumn In dgvPurchase.Columns
            Col.ReadOnly = True
        Next

        PopulateSuppliers()

        If Not bViewMode Then
            txtTotalAmount.Text = "0.00"
            txtPaidToday.Text = "0.00"
            ' A new bill shows the next free number here; btnSave_Click and ResetControls take the
            ' bill number from this box.
            txtPONo.Text = GetNewPOID.ToString
        Else

            ' In view mode the grid is moved to fixed bounds and sized to 996 by 346, and the
            ' stored bill is loaded.
            dgvPurchase.Location = New Point(13, 89)
            dgvPurchase.Width = 996
            dgvPurchase.Height = 346

            PopulateGrid(PurchaseOrderID)
            txtTotalAmount.ReadOnly = True
            txtPaidToday.ReadOnly = True
            cmbSuppliers.Enabled = False
            dtpDate.Enabled = False
            txtSupplierInvNo.ReadOnly = True
            btnReset.Enabled = False
            ' Button2 is the button whose Click runs btnSave_Click, so disabling it blocks saving
            ' in view mode.
            Button2.Enabled = False
            Me.Text = "View Purchase Bill"
        End If


    End Sub
    ''' <summary>
    ''' Validates the header, then writes the whole bill in one transaction; any exception, or a
    ''' paying account that goes below zero, rolls everything back and leaves the form as it was for
    ''' correction.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click

        If dgvPurchase.Rows.Count = 0 Then
            MsgBox("Please add some Product Rows")
            Exit Sub
        End If

        If cmbSuppliers.SelectedIndex = -1 Then
            MsgBox("Please select some supplier.")
            cmbSuppliers.Focus()
            Exit Sub
        End If

        If cmbAccounts.SelectedIndex = -1 Then
            MsgBox("Please select some account")
            cmbAccounts.Focus()
            Exit Sub
        End If

        ' A blank paid amount counts as zero, and text that is not numeric stops the save before
        ' any database work.
        If txtPaidToday.Text.Trim = String.Empty Then
            txtPaidToday.Text = "0.00"
        ElseIf IsNumeric(txtPaidToday.Text.Trim) = False Then
            MsgBox("please enter Paid amount in proper format")
            txtPaidToday.Focus()
            Exit Sub
        End If

        ' Paid may not exceed the bill total; for example, 1200 paid against 1000 total is
        ' rejected.
        If CDbl(txtPaidToday.Text) > CDbl(txtTotalAmount.Text) Then
            MsgBox("Paid Amount can not be greater than Actual Amount")
            txtPaidToday.Focus()
            Exit Sub
        End If

        Dim oldPayment As String = String.Empty

        Dim dbltemp As Double = 0
        ' A negative paid amount is set to 0 both here and in the box. dbltemp drives the supplier
        ' balance and the payment row, and the later transaction and account updates re-read the
        ' box, so all of them see the same value.
        Try

            dbltemp = CDbl(txtPaidToday.Text)
            If dbltemp < 0 Then
                dbltemp = 0
                txtPaidToday.Text = "0.00"
            End If

        Catch ex As Exception

        End Try

        ' Despite its name, this holds the bill total; the supplier update below subtracts total
        ' minus paid.
        Dim PreviousBalance As Double = CDbl(txtTotalAmount.Text)
        Dim db As New DBConn
        Dim CurrentBalance As Double
        Try

            db.Open()
            db.BeginTransaction()

            ' The header row goes in first, with 0.0 for the three middle amounts; a bill number
            ' that already exists fails here and is caught by the primary-key message below.
            db.ExecuteNonQuery(cmd.GetCommand_PurchaseBill_Insert(CLng(txtPONo.Text), dtpDate.Value, txtSupplierCode.Text, txtSupplierInvNo.Text, 0.0, 0.0, 0.0, CDbl(txtTotalAmount.Text), CDbl(txtPaidToday.Text)), True)

            For Each dgvRow As DataGridViewRow In dgvPurchase.Rows

                ' RowID is the 1-based grid position, which is the order PopulateGrid reads back.
                ' A blank extra discount is stored as 0. A blank expiry passes Nothing to CDate,
                ' which gives the default Date value.
                db.ExecuteNonQuery(cmd.GetCommand_PurchaseBillDetail_Insert(CLng(txtPONo.Text), CInt(dgvPurchase.Rows.IndexOf(dgvRow) + 1), CStr(dgvRow.Cells(GridColumns.ProductCode).Value), CInt(dgvRow.Cells(GridColumns.Quantity).Value), CDbl(dgvRow.Cells(GridColumns.RetailPrice).Value), CDbl(dgvRow.Cells(GridColumns.TradePrice).Value), CDbl(dgvRow.Cells(GridColumns.FixedDiscount).Value), CDbl(IIf(dgvRow.Cells(GridColumns.ExtraDiscount).Value.ToString = String.Empty, 0, dgvRow.Cells(GridColumns.ExtraDiscount).Value)), CDbl(dgvRow.Cells(GridColumns.LineTotal).Value), CStr(dgvRow.Cells(GridColumns.Type).Value), CStr(dgvRow.Cells(GridColumns.BatchNo).Value), CDate(IIf(dgvRow.Cells(GridColumns.ExpiryDate).Value = String.Empty, Nothing, dgvRow.Cells(GridColumns.ExpiryDate).Value))), True)

                ' The pack size turns pack quantities into loose units; for example, "10x3" gives
                ' 30 items per pack.
                Dim NoOfItems As Integer = GetNoOfItemsAgainstPackQuantity(dgvRow.Cells(GridColumns.PackQuantity).Value.ToString)

                ' For a PACK line with trade 300 and 30 items per pack, the loose purchase price
                ' is 10 and the pack price stays 300. For a loose line with trade 10, the pack
                ' price becomes 300. Retail prices follow the same rule.
                Dim dblLastPurchasePriceLoose As Double = IIf(dgvRow.Cells(GridColumns.Type).Value.ToString.ToUpper = "PACK", CDbl(dgvRow.Cells(GridColumns.TradePrice).Value) / NoOfItems, CDbl(dgvRow.Cells(GridColumns.TradePrice).Value))
                Dim dblLastSalePriceLoose As Double = IIf(dgvRow.Cells(GridColumns.Type).Value.ToString.ToUpper = "PACK", CDbl(dgvRow.Cells(GridColumns.RetailPrice).Value) / NoOfItems, CDbl(dgvRow.Cells(GridColumns.RetailPrice).Value))

                Dim dblLastPurchasePricePack As Double = IIf(dgvRow.Cells(GridColumns.Type).Value.ToString.ToUpper = "PACK", CDbl(dgvRow.Cells(GridColumns.TradePrice).Value), CDbl(dgvRow.Cells(GridColumns.TradePrice).Value) * NoOfItems)
                Dim dblLastSalePricePack As Double = IIf(dgvRow.Cells(GridColumns.Type).Value.ToString.ToUpper = "PACK", CDbl(dgvRow.Cells(GridColumns.RetailPrice).Value), CDbl(dgvRow.Cells(GridColumns.RetailPrice).Value) * NoOfItems)

                ' Stock is kept in loose units: 2 packs of 30 add 60, while 2 loose items add 2.
                Dim NoOfLooseItems As Double = IIf(dgvRow.Cells(GridColumns.Type).Value.ToString.ToUpper = "PACK", CDbl(dgvRow.Cells(GridColumns.Quantity).Value) * NoOfItems, CDbl(dgvRow.Cells(GridColumns.Quantity).Value))

                ' The product's last pack and loose prices are overwritten with this line's
                ' prices. Its stock value grows by the line total and its loose stock by the loose
                ' units.
                Dim Query As String = "UPDATE ProductsManager SET " & _
                                     "LastPurchasePriceLoose=" & dblLastPurchasePriceLoose & ", " & _
                                     "LastSalePriceLoose=" & dblLastSalePriceLoose & ", " & _
                                     "LastPurchasePricePack=" & dblLastPurchasePricePack & ", " & _
                                     "LastSalePricePack=" & dblLastSalePricePack & ", " & _
                                      "CurrentValue = CurrentValue + " & CDbl(dgvRow.Cells(GridColumns.LineTotal).Value) & ", " & _
                                     "CurrentStockLoose = CurrentStockLoose + " & NoOfLooseItems & " " & _
                                     "WHERE Code='" & Replace(CStr(dgvRow.Cells(GridColumns.ProductCode).Value), "'", "''") & "'"

                db.ExecuteNonQuery(Query)

                ' Manage expiry

                If Expires(dgvRow.Cells(GridColumns.ProductCode).Value, db) Then

                    ' Batches are keyed by product code and batch number: an existing batch has
                    ' its stock raised by this line's loose quantity, and a new one is inserted
                    ' with the line's expiry date.
                    If db.ExecuteScalar("Select 1 From ExpiryManager Where ProductCode='" + Replace(CStr(dgvRow.Cells(GridColumns.ProductCode).Value), "'", "''") + "' And BatchNo='" + Replace(CStr(dgvRow.Cells(GridColumns.BatchNo).Value), "'", "''") + "'") IsNot Nothing Then

                        db.ExecuteNonQuery(cmd.GetCommand_ExpiryManager_Update_IncrementStock(dgvRow.Cells(GridColumns.ProductCode).Value, dgvRow.Cells(GridColumns.BatchNo).Value, ConvertPackQuantityToLooseIfAny(dgvRow.Cells(GridColumns.Type).Value, dgvRow.Cells(GridColumns.PackQuantity).Value, dgvRow.Cells(GridColumns.Quantity).Value)), True)

                    Else

                        db.ExecuteNonQuery(cmd.GetCommand_ExpiryManager_Insert(dgvRow.Cells(GridColumns.ProductCode).Value, dgvRow.Cells(GridColumns.BatchNo).Value, ConvertPackQuantityToLooseIfAny(dgvRow.Cells(GridColumns.Type).Value, dgvRow.Cells(GridColumns.PackQuantity).Value, dgvRow.Cells(GridColumns.Quantity).Value), dgvRow.Cells(GridColumns.ExpiryDate).Value), True)
                    End If


                End If
            Next

            ' VB evaluates the subtraction before the & concatenation. With a total of 1000 and
            ' 400 paid, the supplier's Balance is reduced by 600.
            db.ExecuteNonQuery("Update Suppliers Set Balance = Balance - " & PreviousBalance - dbltemp & "Where Code='" & txtSupplierCode.Text.Replace("'", "''") & "'")


            ' The balance is read back inside the same transaction, after the update above, and
            ' stored on the payment row.
            CurrentBalance = GetSupplierBalance(txtSupplierCode.Text, db)

            db.ExecuteNonQuery(cmd.GetCommand_Payments_Insert(CLng(txtSupplierCode.Text), CLng(txtPONo.Text), dtpDate.Value, dbltemp, CurrentBalance, ""), True)

            ' One transaction id is shared by the paying-account entry and, when there is one, the
            ' Payables entry.
            Dim transactionID As Long = GetNewTransactionID(db)

            db.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(transactionID, Now, cmbAccounts.SelectedItem, GetSourceName(Sources.Purchase_Bill), CLng(txtPONo.Text), GetSourceName(Sources.Purchase_Bill), CDbl(txtPaidToday.Text), 0), True)

            ' The paying account is reduced by the amount paid today; with a zero payment the
            ' value is unchanged.
            db.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue-" & CDbl(txtPaidToday.Text) & " Where AccountName='" + cmbAccounts.SelectedItem + "'")

            ' If supplier is given a due payment then Payables account will be updated with difference between total and paid today

            If CDbl(txtPaidToday.Text) < CDbl(txtTotalAmount.Text) Then
                ' With a total of 1000 and 400 paid, Payables gets an entry for 600 and its
                ' AccountValue rises by 600; a fully paid bill writes no Payables entry.
                db.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(transactionID, Now, "Payables", GetSourceName(Sources.Purchase_Bill), CLng(txtPONo.Text), GetSourceName(Sources.Purchase_Bill), 0, CDbl(txtTotalAmount.Text) - CDbl(txtPaidToday.Text)), True)

                db.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue+" & CDbl(txtTotalAmount.Text) - CDbl(txtPaidToday.Text) & " Where AccountName='Payables'")

                ' No need of SupplierPayments functionality since we will manage this transactions from PO(Purchase Bill) level
            End If

            'Now Check if Paying Account is not in negative when paying today's amount

            If db.ExecuteScalar("Select AccountValue From Accounts Where AccountName='" + cmbAccounts.SelectedItem + "'") < 0 Then
                ' The check runs after every write, so the rollback undoes the bill, the stock,
                ' the batches, the supplier balance and the payment as well.
                MsgBox("Please add sufficient balance to " + cmbAccounts.SelectedItem)
                db.RollbackTransaction()
                Exit Sub
            End If

            ' After the commit, ResetControls clears the form and fetches a fresh bill number, so
            ' the next save cannot reuse this POID.
            db.CommitTransaction()
            MsgBox("Purchase Bill Saved.")
            ResetControls()

        Catch ex As Exception
            db.RollbackTransaction()
            ' A duplicate POID is recognised only by the start of the exception message; any other
            ' error shows its own message after the rollback.
            If ex.Message.StartsWith("Violation of PRIMARY KEY") Then
                MsgBox("This Purchase Bill already exists. Please press the Reset button to enter a new Bill.")
            Else
                MsgBox(ex.Message)
            End If
        Finally
            db.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Also runs when ResetControls clears the selection and when PopulateGrid selects a supplier,
    ''' so the supplier code box always follows the combo.
    ''' </summary>
    Private Sub cmbSuppliers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSuppliers.SelectedIndexChanged

        Dim db As New DBConn

        Try

            db.Open()

            txtSupplierCode.Text = db.ExecuteScalar("Select [Code] From Suppliers Where Name='" & Replace(CStr(cmbSuppliers.SelectedItem), "'", "''") & "'")

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            db.Close()
        End Try

    End Sub
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        Me.ResetControls()
    End Sub
    ''' <summary>
    ''' The fixed discount, type, account, bill date and supplier invoice mode are left as they are,
    ''' so repeated bills keep the same defaults.
    ''' </summary>
    Public Sub ResetControls()

        txtTotalAmount.Text = "0.00"
        txtPaidToday.Text = "0.00"
        txtProductCode.Text = String.Empty
        cmbProducts.Text = String.Empty
        txtQuantity.Text = String.Empty
        txtPackQuantity.Text = String.Empty
        txtExtraDiscount.Text = String.Empty
        txtRetailPrice.Text = String.Empty
        txtTradePrice.Text = String.Empty
        txtBatchNo.Text = String.Empty
        txtSupplierInvNo.Text = ""
        cmbSuppliers.SelectedIndex = -1
        dtpExpiryDate.Value = Now

        ' Always removes the first row, once for each row. Each removal raises RowsRemoved, so
        ' after the last one UpdateTotals writes "0" into both boxes in place of the "0.00" set
        ' above; with an empty grid, "0.00" stays.
        For index = 0 To dgvPurchase.Rows.Count - 1
            dgvPurchase.Rows.RemoveAt(0)
        Next

        ' A new number is fetched from the database, so another save in between is reflected.
        txtPONo.Text = GetNewPOID.ToString

        txtSupplierInvNo.Focus()

    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub btnPurchaseReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

#End Region

#Region "Lowest Level Grid"
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddToGridView()
    End Sub
    ''' <summary>
    ''' Adds the current entry controls as a grid line: it validates first, merges the quantity into
    ''' an existing row for the same code, and otherwise appends a new row, which raises RowsAdded
    ''' and updates the totals.
    ''' </summary>
    Public Sub AddToGridView()

        If Not ValidateControls() Then
            Exit Sub
        End If

        ' No discount is applied here, because the trade price already carries it; for example,
        ' trade 12.5 times quantity 4 gives 50.
        Dim LineTotal As Double = CDbl(txtTradePrice.Text) * CInt(txtQuantity.Text)
        ' Only products that expire get an expiry date string; others store an empty cell, which
        ' the save turns into a null-like default date.
        Dim ExpiryDate As String = IIf(Expires(txtProductCode.Text), dtpExpiryDate.Value.ToString("dd-MMM-yyyy"), "")

        Dim found As Boolean = False

        For Each dgvr As DataGridViewRow In dgvPurchase.Rows
            If CStr(dgvr.Cells("ProductCode").Value) = txtProductCode.Text.Trim And txtProductCode.Text.Trim <> String.Empty Then
                ' When the product code is already in the grid, that row's Quantity grows.
                ' The row keeps its earlier prices, batch and expiry. Its line total is worked out
                ' again at the row's trade price, and the totals are recalculated.
                dgvr.Cells(GridColumns.Quantity).Value = CInt(dgvr.Cells(GridColumns.Quantity).Value) + CInt(txtQuantity.Text)
                dgvr.Cells(GridColumns.LineTotal).Value = CDbl(dgvr.Cells(GridColumns.TradePrice).Value) * CInt(dgvr.Cells(GridColumns.Quantity).Value)
                found = True
                ' Changing a cell does not raise RowsAdded, so the totals have to be recalculated
                ' here.
                UpdateTotals()
            End If
        Next

        If Not found Then
            ' Filled before it is added: Mono's Rows.Add(values) raises RowsAdded before it sets the values.
            Dim NewRow As New DataGridViewRow
            NewRow.CreateCells(dgvPurchase, txtProductCode.Text, cmbProducts.Text, txtPackQuantity.Text, cmbType.SelectedItem, txtQuantity.Text, txtFixedDiscount.Text, txtExtraDiscount.Text, txtRetailPrice.Text, txtTradePrice.Text, LineTotal, txtBatchNo.Text, ExpiryDate)
            dgvPurchase.Rows.Add(NewRow)
        End If


        ' Clearing the trade and retail boxes fires their TextChanged handlers, which clear each
        ' other; the discount, type and expiry date are kept for the next line.
        txtProductCode.Text = String.Empty
        cmbProducts.Text = String.Empty
        txtQuantity.Text = String.Empty
        txtExtraDiscount.Text = String.Empty
        txtRetailPrice.Text = String.Empty
        txtTradePrice.Text = String.Empty
        txtBatchNo.Text = String.Empty
        txtPackQuantity.Text = String.Empty

        ' The last row is selected even when the quantity was merged into an earlier row; the grid
        ' always has a row here.
        dgvPurchase.Rows(dgvPurchase.Rows.Count - 1).Selected = True
        dgvPurchase.CurrentCell = dgvPurchase.Rows(dgvPurchase.Rows.Count - 1).Cells(0)

        txtProductCode.Focus()

    End Sub
    ''' <summary>
    ''' Checks the fields in order and focuses the first failing control. dblTempFixedDiscount
    ''' actually holds the extra discount, or 0 when that box is blank or not numeric.
    ''' </summary>
    Public Function ValidateControls() As Boolean

        Dim dblTempFixedDiscount As Double = 0
        If txtExtraDiscount.Text <> String.Empty AndAlso IsNumeric(txtExtraDiscount.Text) Then
            dblTempFixedDiscount = CDbl(txtExtraDiscount.Text)
        End If

        If txtProductCode.Text = "" Then
            MsgBox("Please enter Product Code")
            txtProductCode.Focus()
            Return False
        End If

        If cmbProducts.Text = "" Then
            MsgBox("Please enter Product Name")
            cmbProducts.Focus()
            Return False
        End If

        If cmbType.SelectedIndex = -1 Then
            MsgBox("Please select Type")
            cmbType.Focus()
            Return False
        End If

        If txtQuantity.Text = "" Or IsNumeric(txtQuantity.Text) = False Then
            MsgBox("Please enter Quantity in proper format")
            txtQuantity.Focus()
            Return False
        End If

        If txtRetailPrice.Text = "" Or IsNumeric(txtRetailPrice.Text) = False Then
            MsgBox("Please enter Retail Price in proper format")
            txtRetailPrice.Focus()
            Return False
        End If

        If txtTradePrice.Text = "" Or IsNumeric(txtTradePrice.Text) = False Then
            MsgBox("Please enter Trade Price in proper format")
            txtTradePrice.Focus()
            Return False
        End If

        If txtFixedDiscount.Text = "" Or IsNumeric(txtFixedDiscount.Text) = False Then
            MsgBox("Please enter Fixed Discount in proper format")
            txtFixedDiscount.Focus()
            Return False
        End If

        If txtExtraDiscount.Text <> "" And IsNumeric(txtExtraDiscount.Text) = False Then
            MsgBox("Please enter Extra Discount in proper format")
            txtExtraDiscount.Focus()
            Return False
        End If

        ' Each discount must be at least 0, and the two together may not exceed 100: 15 plus 85
        ' passes, and 15 plus 90 fails.
        If CDbl(txtFixedDiscount.Text) < 0 Or CDbl(dblTempFixedDiscount) < 0 Or CDbl(txtFixedDiscount.Text) + CDbl(dblTempFixedDiscount) > 100 Then
            MsgBox("Please enter discount between 0 and 100")
            txtExtraDiscount.Focus()
            Return False
        End If

        ' Batch number and expiry are required only when Expires reports that the product expires.
        If Expires(txtProductCode.Text) And txtBatchNo.Text = "" Then
            MsgBox("Please enter Batch No.")
            txtBatchNo.Focus()
            Return False
        End If

        ' The expiry must be more than one day after now; the date picker's default of now
        ' therefore fails until the user changes it.
        If Expires(txtProductCode.Text) And dtpExpiryDate.Value <= Now.AddDays(1) Then
            MsgBox("Please enter Expiry Date")
            dtpExpiryDate.Focus()
            Return False
        End If

        Return True

    End Function
    ''' <summary>
    ''' Ctrl+F opens FindItem; on OK the chosen code and name are read from SelectedFindItemCode and
    ''' SelectedFindItemName, and the rest is filled by name.
    ''' </summary>
    Private Sub txtProductCode_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtProductCode.KeyUp
        If e.Control = True AndAlso e.KeyCode = Keys.F Then
            If FindItem.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtProductCode.Text = SelectedFindItemCode
                cmbProducts.Text = SelectedFindItemName
                PopulateProductInfoByName()
            End If
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If FindItem.ShowDialog = Windows.Forms.DialogResult.OK Then

            txtProductCode.Text = SelectedFindItemCode
            cmbProducts.Text = SelectedFindItemName

            PopulateProductInfoByCode()

        End If

        txtProductCode.Focus()

    End Sub
    ''' <summary>
    ''' Leaving the code box refreshes the name, pack size, price and expiry controls from the code
    ''' typed.
    ''' </summary>
    Private Sub txtProductCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProductCode.LostFocus

        PopulateProductInfoByCode()

    End Sub
    ''' <summary>
    ''' Looks up the name, pack size and last sale price by the exact code. Setting the retail box
    ''' fires its TextChanged handler, which derives the trade price from the discounts. Batch and
    ''' expiry controls are enabled only for expiring products.
    ''' </summary>
    Public Sub PopulateProductInfoByCode()

        If txtProductCode.Text.Trim <> String.Empty Then

            Dim db As New DBConn

            Try

                db.Open()

                cmbProducts.Text = db.ExecuteScalar("Select Name from ProductsManager Where Code='" & txtProductCode.Text.Replace("'", "''") & "'")
                txtPackQuantity.Text = db.ExecuteScalar("Select PackQuantity from ProductsManager Where Code='" & txtProductCode.Text.Replace("'", "''") & "'")

                ' The pack or loose last sale price is chosen by whether the type text is PACK;
                ' with no type selected, the price box is left as it is.
                If cmbType.SelectedIndex >= 0 Then txtRetailPrice.Text = db.ExecuteScalar("Select " + IIf(cmbType.SelectedItem.ToString.ToUpper = "PACK", "LastSalePricePack", "LastSalePriceLoose") + " from ProductsManager Where Code='" + txtProductCode.Text.Replace("'", "''") + "'")

                dtpExpiryDate.Enabled = Expires(txtProductCode.Text)
                txtBatchNo.Enabled = Expires(txtProductCode.Text)

            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                db.Close()
            End Try

        End If

    End Sub
    Private Sub txtFixedDiscount_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFixedDiscount.KeyUp

    End Sub
    Private Sub txtExtraDiscount_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtExtraDiscount.KeyUp

    End Sub
    Private Sub txtRetailPrice_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRetailPrice.KeyUp

    End Sub
    Private Sub txtTradePrice_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTradePrice.KeyUp

    End Sub
#End Region

#Region "Bottom Grid Events"
    ''' <summary>
    ''' Sums every row's LineTotal and writes the same figure into both boxes, so the paid amount
    ''' defaults to the full total after each row change. CStr leaves it unformatted, for example
    ''' 1234.5.
    ''' </summary>
    Public Sub UpdateTotals()

        Dim tempTotal As Double = 0

        For Each row As DataGridViewRow In Me.dgvPurchase.Rows

            tempTotal += CDbl(row.Cells("LineTotal").Value)

        Next

        txtTotalAmount.Text = CStr(tempTotal)
        txtPaidToday.Text = CStr(tempTotal)

    End Sub
    ''' <summary>
    ''' Adding and removing rows both keep the totals current; merged quantities call UpdateTotals
    ''' directly.
    ''' </summary>
    Private Sub dgvPurchase_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvPurchase.RowsAdded
        UpdateTotals()
    End Sub
    Private Sub dgvPurchase_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvPurchase.RowsRemoved
        UpdateTotals()
    End Sub
#End Region

    ''' <summary>
    ''' Retail is trade marked up by fixed plus extra discount: trade 85 with fixed 15 gives 97.75,
    ''' and with extra 5 added it gives 102. The extra discount is used only when its box holds a
    ''' number.
    ''' </summary>
    Private Sub txtTradePrice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTradePrice.TextChanged

        If txtTradePrice.Text = "" Then
            txtTradePriceTextChanging = True
            txtRetailPrice.Text = ""
            txtTradePriceTextChanging = False
        ElseIf IsNumeric(txtTradePrice.Text) = True And txtRetailPriceTextChanging = False Then
            txtTradePriceTextChanging = True
            If IsNumeric(txtFixedDiscount.Text) = True And txtFixedDiscount.Text <> String.Empty And IsNumeric(txtTradePrice.Text) = True And txtTradePrice.Text <> String.Empty And IsNumeric(txtExtraDiscount.Text) = True And txtExtraDiscount.Text <> String.Empty Then
                Dim fixeddisc As Double = CDbl(txtTradePrice.Text) + CDbl(txtTradePrice.Text) * (CDbl(txtFixedDiscount.Text) + CDbl(txtExtraDiscount.Text)) / 100
                txtRetailPrice.Text = fixeddisc
            ElseIf IsNumeric(txtFixedDiscount.Text) = True And txtFixedDiscount.Text <> String.Empty And IsNumeric(txtTradePrice.Text) = True And txtTradePrice.Text <> String.Empty Then

                Dim fixeddisc As Double = CDbl(txtTradePrice.Text) + CDbl(txtTradePrice.Text) * CDbl(txtFixedDiscount.Text) / 100
                txtRetailPrice.Text = fixeddisc
            End If
            txtTradePriceTextChanging = False
        End If
    End Sub

    ''' <summary>
    ''' Trade is retail less the fixed discount, then less the extra discount on what remains:
    ''' retail 100 with fixed 15 and extra 10 gives 85 minus 8.5, which is 76.5.
    ''' </summary>
    Private Sub txtRetailPrice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRetailPrice.TextChanged

        If txtRetailPrice.Text = "" Then
            txtRetailPriceTextChanging = True
            txtTradePrice.Text = ""
            txtRetailPriceTextChanging = False

        ElseIf IsNumeric(txtRetailPrice.Text) = True And txtTradePriceTextChanging = False Then
            txtRetailPriceTextChanging = True
            If IsNumeric(txtFixedDiscount.Text) = True And txtFixedDiscount.Text <> String.Empty And IsNumeric(txtRetailPrice.Text) = True And txtRetailPrice.Text <> String.Empty And IsNumeric(txtExtraDiscount.Text) = True And txtExtraDiscount.Text <> String.Empty Then
                Dim tradediscp1 As Double = CDbl(txtRetailPrice.Text) - CDbl(txtRetailPrice.Text) * CDbl(txtFixedDiscount.Text) / 100 - (CDbl(txtRetailPrice.Text) - CDbl(txtRetailPrice.Text) * CDbl(txtFixedDiscount.Text) / 100) * (CDbl(txtExtraDiscount.Text) / 100)
                txtTradePrice.Text = CDbl(tradediscp1)
            ElseIf IsNumeric(txtFixedDiscount.Text) = True And txtFixedDiscount.Text <> String.Empty And IsNumeric(txtRetailPrice.Text) = True And txtRetailPrice.Text <> String.Empty Then
                Dim tradediscp As Double = CDbl(txtRetailPrice.Text) - CDbl(txtRetailPrice.Text) * CDbl(txtFixedDiscount.Text) / 100
                txtTradePrice.Text = CDbl(tradediscp)
            End If
            txtRetailPriceTextChanging = False

        End If
        ' Runs after every change of the retail box, including changes made by the trade handler
        ' and by product lookups.
        RoundTextBox(txtRetailPrice)
    End Sub

    ''' <summary>
    ''' Switching between pack and loose reloads the matching last sale price, and the retail
    ''' handler then recomputes the trade price.
    ''' </summary>
    Private Sub cmbType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbType.SelectedIndexChanged

        If Not txtProductCode.Text.Trim = String.Empty Then

            Dim db As New DBConn

            Try

                db.Open()

                txtRetailPrice.Text = db.ExecuteScalar("Select " + IIf(cmbType.SelectedItem.ToString.ToUpper = "PACK", "LastSalePricePack", "LastSalePriceLoose") + " from ProductsManager Where Code='" + txtProductCode.Text.Replace("'", "''") + "'")

            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                db.Close()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Same Ctrl+F search as the code box, started from the product name combo.
    ''' </summary>
    Private Sub cmbProducts_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbProducts.KeyUp
        If e.Control = True AndAlso e.KeyCode = Keys.F Then
            If FindItem.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtProductCode.Text = SelectedFindItemCode
                cmbProducts.Text = SelectedFindItemName
                PopulateProductInfoByName()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both leaving the name combo and changing its selection refresh the product details by name.
    ''' </summary>
    Private Sub cmbProducts_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbProducts.LostFocus
        PopulateProductInfoByName()
    End Sub

    Private Sub cmbProducts_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbProducts.SelectedIndexChanged
        PopulateProductInfoByName()
    End Sub

    ''' <summary>
    ''' Resolves the name to a code first, because the price lookup that follows filters by that
    ''' code. It then fills the pack size and price and enables the batch and expiry controls the
    ''' same way as PopulateProductInfoByCode.
    ''' </summary>
    Public Sub PopulateProductInfoByName()

        If cmbProducts.Text.Trim <> String.Empty Then

            Dim db As New DBConn

            Try

                db.Open()


                txtProductCode.Text = db.ExecuteScalar("Select Code from ProductsManager Where Name='" & cmbProducts.Text.Replace("'", "''") & "'")
                txtPackQuantity.Text = db.ExecuteScalar("Select PackQuantity from ProductsManager Where Name='" & cmbProducts.Text.Replace("'", "''") & "'")

                If cmbType.SelectedIndex >= 0 Then txtRetailPrice.Text = db.ExecuteScalar("Select " + IIf(cmbType.SelectedItem.ToString.ToUpper = "PACK", "LastSalePricePack", "LastSalePriceLoose") + " from ProductsManager Where Code='" + txtProductCode.Text.Replace("'", "''") + "'")

                dtpExpiryDate.Enabled = Expires(txtProductCode.Text)
                txtBatchNo.Enabled = Expires(txtProductCode.Text)

            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                db.Close()
            End Try

        End If
    End Sub

    Private Sub txtProductCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProductCode.TextChanged

    End Sub
End Class
