' Runs a purchase-bill screen over a SQL Server Compact database. In entry mode, products are
' found by barcode, code or name and loaded into the entry fields, then added to dgvPurchase. The
' grid's RowsAdded, RowsRemoved and CellValueChanged handlers keep line totals, profit and the
' bill total in step. Saving writes the bill header, detail rows, product stock and prices, expiry
' batches, supplier balance, a payment and account transactions in one transaction, and rolls it
' back on any error or when the paying account would go negative. In view mode, set through
' bViewMode before the form loads, the grid is filled from the bill in PurchaseOrderID and the
' header controls are locked.
Imports System.Data.SqlServerCe
Public Class PurchaseBill
    ''' <summary>
    ''' Shared SQL buffer; only PopulateGrid builds and runs queries through it.
    ''' </summary>
    Private Query As String
    Private DSPurchaseOrder As DataSet
    ''' <summary>
    ''' Reader shared by the two queries in PopulateGrid; each is closed before the next is opened
    ''' on the same connection.
    ''' </summary>
    Private rdr As SqlCeDataReader
    ''' <summary>
    ''' Read once in Load to choose between entry mode and view mode, so it must be set before the
    ''' form is shown.
    ''' </summary>
    Public bViewMode As Boolean = False
    Public bShowPurchaseReturnButton As Boolean = True
    ''' <summary>
    ''' Bill number to display; only read when bViewMode is True.
    ''' </summary>
    Public PurchaseOrderID As Long = -1

    ''' <summary>
    ''' Positions match the order in which Load adds the grid columns, and
    ''' dgvPurchase_CellValueChanged indexes cells through these values, so the two must be
    ''' reordered together; btnSave_Click also uses the same positions as bare numbers.
    ''' </summary>
    Private Enum GridColumns
        BarCode = 0
        ProductCode = 1
        Name = 2
        Quantity = 3
        PurchasePrice = 4
        SalePrice = 5
        Profit = 6
        LineTotal = 7
        BatchNo = 8
        ExpiryDate = 9
    End Enum

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a '...' SQL literal, so O'Brien
    ''' becomes O''Brien; a Nothing or DBNull argument comes back as an empty string rather than
    ''' throwing.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Fills the supplier list with active supplier names; choosing one raises
    ''' cmbSuppliers_SelectedIndexChanged, which looks up the supplier code the save path needs.
    ''' </summary>
    Public Sub PopulateSuppliers()
        ' Clearing first keeps repeated calls from listing each supplier twice.
        cmbSuppliers.Items.Clear()
        Dim DB As New DBConn
        Try
            DB.Open()
            Dim dr As SqlCeDataReader = DB.ExecuteReader("Select Name From Suppliers Where IsActive=1 Order By Name")
            While dr.Read
                cmbSuppliers.Items.Add(dr("Name"))
            End While
            dr.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Fills the product name list with active products; picking a name raises
    ''' cmbProducts_SelectedIndexChanged, which loads that product's details into the entry fields.
    ''' </summary>
    Public Sub PopulateProducts()
        cmbProducts.Items.Clear()
        Dim DB As New DBConn
        Try
            DB.Open()
            Dim dr As SqlCeDataReader = DB.ExecuteReader("Select Name From ProductsManager Where IsActive=1 Order By Name ")
            While dr.Read
                cmbProducts.Items.Add(dr("Name"))
            End While
            dr.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Builds the grid, fills the lists and then sets up entry or view mode; the columns must exist
    ''' before PopulateGrid adds rows in view mode.
    ''' </summary>
    Private Sub PurchaseOrder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtProfit.Text = "0"
        ' The account box is pinned to its first entry and disabled, so the save path always
        ' charges that account.
        cmbAccounts.SelectedIndex = 0
        cmbAccounts.Enabled = False
        PopulateProducts()
        ' Raises cmbType_SelectedIndexChanged, which returns at once because no product code has
        ' been entered yet.
        cmbType.SelectedIndex = 1
        cmbAccounts.SelectedIndex = 0
        ' Columns are added in the order GridColumns and btnSave_Click's cell indices assume.
        dgvPurchase.Columns.Add("BarCode", "BarCode")
        dgvPurchase.Columns.Add("ProductCode", "Product Code")
        dgvPurchase.Columns.Add("ProductName", "Name")
        dgvPurchase.Columns.Add("Quantity", "Quantity")
        dgvPurchase.Columns.Add("PurchasePrice", "Purchase Price")
        dgvPurchase.Columns.Add("SalePrice", "Sale Price")
        dgvPurchase.Columns.Add("Profit", "Profit (%)")
        dgvPurchase.Columns.Add("LineTotal", "Line Total")
        dgvPurchase.Columns.Add("BatchNo", "Batch No.")
        dgvPurchase.Columns.Add("ExpiryDate", "Expiry Date")
        dgvPurchase.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        dgvPurchase.ColumnHeadersHeight = 50

        dgvPurchase.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvPurchase.Columns("BarCode").Width = 120
        dgvPurchase.Columns("ProductCode").Width = 80
        dgvPurchase.Columns("ProductName").Width = 200
        dgvPurchase.Columns("Quantity").Width = 65
        dgvPurchase.Columns("PurchasePrice").Width = 65
        dgvPurchase.Columns("SalePrice").Width = 65
        dgvPurchase.Columns("Profit").Width = 65
        dgvPurchase.Columns("LineTotal").Width = 65
        dgvPurchase.Columns("BatchNo").Width = 65
        dgvPurchase.Columns("ExpiryDate").Width = 70
        ' Only Quantity, PurchasePrice and SalePrice stay editable; ValidateGrid checks exactly
        ' these three columns before a save.
        dgvPurchase.Columns("BarCode").ReadOnly = True
        dgvPurchase.Columns("ProductCode").ReadOnly = True
        dgvPurchase.Columns("ProductName").ReadOnly = True
        dgvPurchase.Columns("Profit").ReadOnly = True
        dgvPurchase.Columns("LineTotal").ReadOnly = True
        dgvPurchase.Columns("BatchNo").ReadOnly = True
        dgvPurchase.Columns("ExpiryDate").ReadOnly = True

        ' Sorting is turned off for every column, so grid order stays the order in which rows were
        ' added; the save numbers detail lines by that position.
        Dim col As DataGridViewColumn
        For Each col In dgvPurchase.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next col

        PopulateSuppliers()
        If bViewMode = False Then
            txtTotalAmount.Text = "0.00"
            txtPaidToday.Text = "0.00"
            ' The proposed number is only read, not reserved; if the same number is saved twice,
            ' the header insert fails and btnSave_Click's Catch asks for a Reset.
            txtPONo.Text = GetNewPOID().ToString()
        Else
            dgvPurchase.Location = New Point(13, 89)
            dgvPurchase.Width = 996
            dgvPurchase.Height = 343
            ' PurchaseOrderID is a Long and is passed to a String parameter through implicit
            ' conversion.
            PopulateGrid(PurchaseOrderID)
            txtTotalAmount.ReadOnly = True
            txtPaidToday.ReadOnly = True
            cmbSuppliers.Enabled = False
            dtpDate.Enabled = False
            txtSupplierInvNo.ReadOnly = True
            btnReset.Enabled = False
            ' Button2 is the save button (btnSave_Click handles its Click), so a viewed bill
            ' cannot be saved again.
            Button2.Enabled = False
            Me.Text = "View Purchase Bill"
        End If

    End Sub
    ''' <summary>
    ''' Loads one bill into the form with two queries on one connection: first its detail lines
    ''' joined to ProductsManager by product code, then its header joined to Suppliers. The order
    ''' matters, because each added row raises RowsAdded and UpdateTotals overwrites the total and
    ''' paid boxes; the header query runs afterwards and puts the stored amounts back.
    ''' </summary>
    Private Sub PopulateGrid(ByVal POID As String)
        Dim DB As New DBConn
        Try
            DB.Open()
            Query = "  Select Barcode, ProductCode, [Name], PackQuantity, Type, Quantity, FixedDiscount, ExtraDiscount, RetailPrice, TradePrice, Amount AS [LineTotal], BatchNo, ExpiryDate"
            Query = Query & " From (Select * From PurchaseBillDetail) D Inner Join ProductsManager P ON P.Code=D.ProductCode"
            ' POID is concatenated directly into the SQL, so it must be a bill number in text
            ' form.
            Query = Query & " Where POID = " & POID
            Query = Query & " Order By RowID"

            rdr = DB.ExecuteReader(Query)
            While rdr.Read
                Dim ExpiryDate As String = String.Empty
                ' A NULL expiry becomes an empty cell; the save path turns an empty expiry cell
                ' into Nothing.
                If Not rdr("ExpiryDate") Is DBNull.Value Then
                    Dim d As Date = rdr("ExpiryDate")
                    ' Same dd-MMM-yyyy format AddToGridView uses, so viewed and newly entered rows
                    ' look alike.
                    ExpiryDate = d.ToString("dd-MMM-yyyy")
                Else
                    ExpiryDate = String.Empty
                End If

                ' TradePrice fills the Purchase Price column, RetailPrice the Sale Price column
                ' and FixedDiscount the Profit column; amounts are shown with N2 formatting.
                dgvPurchase.Rows.Add(rdr("Barcode"), rdr("ProductCode"), rdr("Name"), rdr("Quantity"), CDbl(rdr("TradePrice")).ToString("N2"), CDbl(rdr("RetailPrice")).ToString("N2"), CDbl(rdr("FixedDiscount")).ToString("N2"), CDbl(rdr("LineTotal")).ToString("N2"), rdr("BatchNo"), ExpiryDate)
            End While

            rdr.Close()
            Query = "  Select PO.*, S.Name From (Select * From PurchaseBill) PO Inner Join Suppliers S ON S.Code=PO.SupplierCode Where POID=" & POID.ToString

            rdr = DB.ExecuteReader(Query)
            ' If several header rows matched, the values of the last one would remain in the
            ' controls.
            While rdr.Read
                txtTotalAmount.Text = CDbl(rdr("TotalAmount")).ToString("N2")
                txtPaidToday.Text = CDbl(rdr("AppliedAmount")).ToString("N2")
                txtPONo.Text = POID.ToString
                txtSupplierCode.Text = rdr("SupplierCode")
                txtSupplierInvNo.Text = rdr("SupplierInvoiceNo")
                dtpDate.Value = rdr("PurchaseDate")
                ' Selecting the supplier by name raises cmbSuppliers_SelectedIndexChanged, which
                ' queries the code again on its own connection.
                cmbSuppliers.SelectedItem = rdr("Name")
            End While
            rdr.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, GStrTitle)
        Finally
            DB.Close()
            ' Restores the cursor whether or not loading succeeded.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Returns one more than the highest saved bill number, or 1 when PurchaseBill is empty, so
    ''' bills 41 and 42 give 43. On a database error it shows the message and falls through to the
    ''' default return value 0.
    ''' </summary>
    Public Function GetNewPOID() As Long
        Dim DB As New DBConn
        Try
            DB.Open()
            Dim id As Long = DB.ExecuteScalar("Select case when Max(POID) is null then 1 else Max(POID)+1 end From PurchaseBill")
            Return id
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DB.Close()
        End Try
    End Function
    ''' <summary>
    ''' Multiplies the two numbers on either side of an x or X, so "12x10" gives 120. Text without a
    ''' separator, or with a non-numeric part, throws from the split index or the Integer
    ''' conversion.
    ''' </summary>
    Public Function GetNoOfItemsAgainstPackQuantity(ByVal PackQuantity As String) As Integer
        ' Will return noof items 
        Dim arrPackQty() As Char = {"x", "X"}
        Dim NoOfItems As Integer = CType(PackQuantity.Split(arrPackQty)(0), Integer) * CType(PackQuantity.Split(arrPackQty)(1), Integer)
        Return NoOfItems
    End Function
    ''' <summary>
    ''' Validates the header and grid, then records the bill and all of its side effects inside one
    ''' database transaction. Any exception, or an account that would go below zero, rolls
    ''' everything back.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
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
        ' A blank paid amount is written back as 0.00 so the CDbl calls that follow do not fail on
        ' empty text.
        If txtPaidToday.Text.Trim = String.Empty Then
            txtPaidToday.Text = "0.00"
        Else
            If Not IsNumeric(txtPaidToday.Text.Trim) Then
                MsgBox("please enter Paid amount in proper format")
                txtPaidToday.Focus()
                Exit Sub
            End If
        End If
        ' Example: total 1,000.00 with 1,200 paid is rejected; paying less than the total is
        ' allowed, and the remainder is booked to Payables further down.
        If CDbl(txtPaidToday.Text) > CDbl(txtTotalAmount.Text) Then
            MsgBox("Paid Amount can not be greater than Actual Amount")
            txtPaidToday.Focus()
            Exit Sub
        End If
        If Not ValidateGrid() Then
            Exit Sub
        End If

        ' update purchase bill and detail table/s
        Dim OldAppliedAmount As String = String.Empty
        ' Holds the paid amount as a number; negatives are clamped to 0 in both the variable and
        ' the box, and a conversion failure leaves 0 because the Catch is empty.
        Dim OldApAmount As Double = 0
        Try
            OldApAmount = txtPaidToday.Text
            If OldApAmount < 0 Then
                OldApAmount = 0
                txtPaidToday.Text = "0.00"
            End If
        Catch ex As Exception
        End Try

        Dim NewTotalAmount As Double = txtTotalAmount.Text
        Dim DB As New DBConn
        Dim SalePrice As Double
        Dim PurchasePrice As Double
        Dim LastSalePricePack As Double, LastSalePriceLoose As Double
        Dim NoOfItems As Double
        Try
            DB.Open()
            ' From here to CommitTransaction every statement runs on this one open connection, and
            ' the Catch below rolls all of them back on any exception.
            DB.BeginTransaction()
            DB.ExecuteNonQuery(cmd.GetCommand_PurchaseBill_Insert(txtPONo.Text, dtpDate.Value, txtSupplierCode.Text, _
                                                                  txtSupplierInvNo.Text, 0, 0, 0, _
                                                                  txtTotalAmount.Text, txtPaidToday.Text), True)
            ' For each grid row, in grid order: insert a detail line numbered from 1, update the
            ' product's stock and last prices, then record the expiry batch when the product has
            ' one.
            For i As Integer = 0 To dgvPurchase.Rows.Count - 1
                Dim r As DataGridViewRow = dgvPurchase.Rows(i)
                ' Cells by position: 1 product code, 3 quantity, 4 and 5 the two price columns, 6
                ' profit, 7 line total, 8 batch, 9 expiry; the type is always sent as "Loose", and
                ' an empty expiry cell is sent as Nothing.
                DB.ExecuteNonQuery(cmd.GetCommand_PurchaseBillDetail_Insert(txtPONo.Text, i + 1, r.Cells(1).Value, r.Cells(3).Value, r.Cells(5).Value, r.Cells(4).Value, _
                                                                            r.Cells(6).Value, 0, r.Cells(7).Value, "Loose", r.Cells(8).Value, IIf(r.Cells(9).Value = String.Empty, Nothing, r.Cells(9).Value)), True)

                SalePrice = r.Cells(4).Value
                PurchasePrice = r.Cells(5).Value
                LastSalePricePack = SalePrice
                LastSalePriceLoose = PurchasePrice
                NoOfItems = r.Cells(3).Value
                ' Stock grows by the row quantity and CurrentValue by the row's line total, so a
                ' row of 5 units totalling 250 adds 5 to CurrentStockLoose and 250 to
                ' CurrentValue.
                Dim sqlUpdateStock As String = String.Concat("UPDATE ProductsManager SET LastPurchasePriceLoose=" & SalePrice, _
                                                                ", LastSalePriceLoose=" & PurchasePrice, _
                                                                ", LastPurchasePricePack=" & LastSalePricePack, _
                                                                ", LastSalePricePack=" & LastSalePriceLoose, _
                                                                ", CurrentValue = CurrentValue + " & CDbl(r.Cells(7).Value), _
                                                                ", CurrentStockLoose = CurrentStockLoose + " & NoOfItems, _
                                                                " ", "WHERE Code='", SqlText(r.Cells(1).Value), "'")

                DB.ExecuteNonQuery(sqlUpdateStock)

                ' Only products that Expires reports on get batch tracking: an existing
                ' product-and-batch row has its stock raised by the quantity, otherwise a new
                ' batch row is inserted with the row's expiry date.
                If mdlGeneral.Expires(r.Cells(1).Value, DB) Then
                    If DB.ExecuteScalar("Select 1 From ExpiryManager Where ProductCode='" & SqlText(r.Cells(1).Value) & "' And BatchNo='" & SqlText(r.Cells(8).Value) & "'") IsNot Nothing Then
                        ' update stock here
                        DB.ExecuteNonQuery(cmd.GetCommand_ExpiryManager_Update_IncrementStock(r.Cells(1).Value, r.Cells(8).Value, r.Cells(3).Value), True)
                    Else
                        DB.ExecuteNonQuery(cmd.GetCommand_ExpiryManager_Insert(r.Cells(1).Value, r.Cells(8).Value, r.Cells(3).Value, r.Cells(9).Value), True)
                    End If
                End If
            Next
            ' In VB the subtraction binds tighter than &, so the number placed in the SQL is total
            ' minus paid; with a total of 1,000 and 400 paid, the supplier balance drops by 600.
            DB.ExecuteNonQuery("Update Suppliers Set Balance = Balance - " & NewTotalAmount - OldApAmount & "Where Code='" & SqlText(txtSupplierCode.Text) & "'")
            ' The balance is read back after the update on the same open connection and stored
            ' with the payment record.
            Dim PreviousBalance As Double = GetSupplierBalance(txtSupplierCode.Text, DB)
            DB.ExecuteNonQuery(cmd.GetCommand_Payments_Insert(txtSupplierCode.Text, Me.txtPONo.Text, dtpDate.Value, OldApAmount, PreviousBalance, ""), True)

            ' transaction entry go here
            Dim TransID As Long = GetNewTransactionID(DB)
            DB.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(TransID, Now, cmbAccounts.SelectedItem, GetSourceName(Sources.Purchase_Bill), txtPONo.Text, _
                                                                  GetSourceName(Sources.Purchase_Bill), txtPaidToday.Text, 0), True)
            ' The chosen account loses the amount paid today; the check after the Payables step
            ' can still undo this.
            DB.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue-" & CDbl(txtPaidToday.Text) & " Where AccountName='" & cmbAccounts.SelectedItem & "'")

            ' payables for amount remaining
            If CDbl(txtPaidToday.Text) < CDbl(txtTotalAmount.Text) Then
                ' 1) insert new entry under cr column with amount equal to the 
                '       difference of paidamount and actual amount
                ' 2) increase amount in Payables account by the amount entered in step 1

                DB.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(TransID, Now, "Payables", GetSourceName(Sources.Purchase_Bill), txtPONo.Text, _
                                                                      GetSourceName(Sources.Purchase_Bill), 0, txtTotalAmount.Text - txtPaidToday.Text), True)
                DB.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue+" & CDbl(txtTotalAmount.Text - txtPaidToday.Text) & " Where AccountName='Payables'")
            End If

            ' Checked after every update so the real post-payment value is seen; an account
            ' holding 300 that pays 400 would end at -100, and the whole bill is rolled back, with
            ' Finally still closing the connection.
            If DB.ExecuteScalar("Select AccountValue From Accounts Where AccountName='" & cmbAccounts.SelectedItem & "'") < 0 Then
                MsgBox("Please add sufficient balance to " & cmbAccounts.SelectedItem)
                DB.RollbackTransaction()
                Exit Sub
            End If
            DB.CommitTransaction()
            MsgBox("Purchase Bill Saved.")
        Catch ex As Exception
            DB.RollbackTransaction()
            ' A duplicate bill number shows up as a primary key violation, for example when the
            ' same bill is saved twice without pressing Reset, which fetches a new number.
            If ex.Message.StartsWith("Violation of PRIMARY KEY") Then
                MsgBox("This Purchase Bill already exists. Please press the Reset button to enter a new Bill.")
            Else
                MsgBox(ex.Message)
            End If
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Keeps txtSupplierCode matched to the chosen supplier name; the save path uses this code for
    ''' the bill header, the balance update and the payment.
    ''' </summary>
    Private Sub cmbSuppliers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSuppliers.SelectedIndexChanged
        Dim DB As New DBConn
        Try
            DB.Open()
            txtSupplierCode.Text = DB.ExecuteScalar("Select [Code] From Suppliers Where Name='" & SqlText(cmbSuppliers.SelectedItem) & "'")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ResetControls()
    End Sub
    ''' <summary>
    ''' Clears the entry fields and the grid, then proposes a fresh bill number. Each row removal
    ''' raises RowsRemoved, so the totals end at zero.
    ''' </summary>
    Public Sub ResetControls()
        txtTotalAmount.Text = "0.00"
        txtPaidToday.Text = "0.00"
        txtProductCode.Text = String.Empty
        cmbProducts.Text = String.Empty
        txtQuantity.Text = String.Empty
        txtPackQuantity.Text = String.Empty
        txtExtraDiscount.Text = String.Empty
        txtSalePrice.Text = String.Empty
        txtPurchasePrice.Text = String.Empty
        txtBatchNo.Text = String.Empty
        txtBarcode.Text = String.Empty
        txtSupplierInvNo.Text = ""
        cmbSuppliers.SelectedIndex = -1
        dtpExpiryDate.Value = Now
        ' The count is taken once before the loop, and index 0 is always removed, so the shifting
        ' indices never skip a row.
        For i As Integer = 0 To dgvPurchase.Rows.Count - 1
            dgvPurchase.Rows.RemoveAt(0)
        Next
        ' Also resets the bill number after a successful save, which avoids the duplicate-number
        ' error on the next save.
        txtPONo.Text = GetNewPOID().ToString()
        txtBarcode.Focus()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub btnPurchaseReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddToGridView()
    End Sub
    ''' <summary>
    ''' Turns the entry fields into a grid row: a product code already in the grid only has its
    ''' quantity increased, and any other product becomes a new row. The fields are then cleared and
    ''' focus returns to the barcode box for the next scan.
    ''' </summary>
    Public Sub AddToGridView()
        If Not ValidateControls() Then Exit Sub
        ' Example: price 12.50 and quantity 4 give 50. Quantity is converted to Integer, so a
        ' fractional 2.5 becomes 2 and 3.5 becomes 4.
        Dim dblLineTotal As Double = CDbl(txtPurchasePrice.Text) * CType(txtQuantity.Text, Integer)

        ' The expiry text is filled only for products that Expires reports on; other rows keep an
        ' empty expiry, which the save sends as Nothing.
        Dim strExpiryDate As String = IIf(mdlGeneral.Expires(txtProductCode.Text), dtpExpiryDate.Value.ToString("dd-MMM-yyyy"), "")

        Dim found As Boolean = False
        ' All rows with the same code are updated and their price is left as it was. Setting the
        ' quantity cell raises CellValueChanged, which recomputes that row's line total, profit
        ' and the bill totals.
        For Each r As DataGridViewRow In dgvPurchase.Rows
            If r.Cells("ProductCode").Value = txtProductCode.Text.Trim And txtProductCode.Text.Trim <> String.Empty Then
                ' tis record already added just edit its qty only
                r.Cells(3).Value = CType(r.Cells(3).Value, Integer) + CType(txtQuantity.Text, Integer)
                found = True
            End If
        Next
        If found = False Then

            ' Filled before it is added: Mono's Rows.Add(values) raises RowsAdded before it sets the values.
            Dim NewRow As New DataGridViewRow
            ' Values go in column order, so the line total lands in column 7 and the expiry in
            ' column 9.
            NewRow.CreateCells(dgvPurchase, Me.txtBarcode.Text, txtProductCode.Text, cmbProducts.Text, _
                                      txtQuantity.Text, txtPurchasePrice.Text, txtSalePrice.Text, _
                                      txtProfit.Text, dblLineTotal, txtBatchNo.Text, strExpiryDate)
            dgvPurchase.Rows.Add(NewRow)
        End If

        txtProductCode.Text = String.Empty
        cmbProducts.Text = String.Empty
        txtQuantity.Text = String.Empty
        txtExtraDiscount.Text = String.Empty
        txtSalePrice.Text = String.Empty
        txtPurchasePrice.Text = String.Empty
        txtBatchNo.Text = String.Empty
        txtBarcode.Text = String.Empty
        ' Profit is cleared too, so the next add passes ValidateControls only after a price change
        ' refills it through the TextChanged handlers.
        txtProfit.Text = String.Empty
        ' The grid has at least one row here, either the merged row or the new one; the last row
        ' is selected even when the quantity was merged into an earlier row.
        dgvPurchase.Rows(dgvPurchase.Rows.Count - 1).Selected = True
        dgvPurchase.CurrentCell = dgvPurchase.Rows(dgvPurchase.Rows.Count - 1).Cells(0)
        txtBarcode.Focus()

    End Sub
    ''' <summary>
    ''' Checks the entry fields in a fixed order and stops at the first failure, showing a message
    ''' and focusing that control. The messages call txtSalePrice Retail Price, txtPurchasePrice
    ''' Trade Price and txtProfit Fixed Discount.
    ''' </summary>
    Public Function ValidateControls() As Boolean
        Dim dblExtraDiscount As Double = 0
        If txtExtraDiscount.Text <> String.Empty AndAlso IsNumeric(txtExtraDiscount.Text) Then
            dblExtraDiscount = CDbl(txtExtraDiscount.Text)
        End If
        If txtProductCode.Text = "" Then
            MsgBox("Please enter Product Code")
            txtProductCode.Focus()
            Return False
        ElseIf cmbProducts.Text = "" Then
            MsgBox("Please enter Product Name")
            cmbProducts.Focus()
            Return False
        ElseIf cmbType.SelectedIndex = -1 Then
            MsgBox("Please select Type")
            cmbType.Focus()
            Return False
        ElseIf txtQuantity.Text = "" Or Not IsNumeric(txtQuantity.Text) Then
            MsgBox("Please enter Quantity in proper format")
            txtQuantity.Focus()
            Return False
        ElseIf txtSalePrice.Text = "" Or Not IsNumeric(txtSalePrice.Text) Then
            MsgBox("Please enter Retail Price in proper format")
            txtSalePrice.Focus()
            Return False
        ElseIf txtPurchasePrice.Text = "" Or Not IsNumeric(txtPurchasePrice.Text) Then
            MsgBox("Please enter Trade Price in proper format")
            txtPurchasePrice.Focus()
            Return False
        ElseIf txtProfit.Text = "" Or Not IsNumeric(txtProfit.Text) Then
            MsgBox("Please enter Fixed Discount in proper format")
            txtProfit.Focus()
            Return False
        ElseIf txtExtraDiscount.Text <> "" And Not IsNumeric(txtExtraDiscount.Text) Then
            MsgBox("Please enter Extra Discount in proper format")
            txtExtraDiscount.Focus()
            Return False
        ElseIf CDbl(txtProfit.Text) < 0 Then
            MsgBox("Profit can not be negative")
            txtProfit.Focus()
            Return False
        ElseIf mdlGeneral.Expires(txtProductCode.Text) And txtBatchNo.Text = "" Then
            MsgBox("Please enter Batch No.")
            txtBatchNo.Focus()
            Return False
        ElseIf mdlGeneral.Expires(txtProductCode.Text) And dtpExpiryDate.Value <= Now.AddDays(1) Then
            MsgBox("Please enter Expiry Date")
            dtpExpiryDate.Focus()
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Ctrl+F opens the FindItem dialog; on OK the chosen code and name are copied in and the
    ''' product is loaded by name.
    ''' </summary>
    Private Sub txtProductCode_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtProductCode.KeyUp
        If e.Control AndAlso e.KeyCode = Keys.F Then
            If FindItem.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtProductCode.Text = SelectedFindItemCode
                cmbProducts.Text = SelectedFindItemName
                PopulateProductInfoByName()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Loads barcode, name and pack quantity for the typed code, resets the quantity to 1 and, when
    ''' a type is chosen, loads the last sale and purchase prices for PACK or Loose. Setting the
    ''' prices raises the TextChanged handlers that recompute profit.
    ''' </summary>
    Public Sub PopulateProductInfoByCode()
        If txtProductCode.Text.Trim <> String.Empty Then
            Dim db As New DBConn
            Try
                db.Open()
                txtBarcode.Text = db.ExecuteScalar("Select Barcode from ProductsManager Where Code='" & SqlText(txtProductCode.Text) & "'")
                cmbProducts.Text = db.ExecuteScalar("Select Name from ProductsManager Where Code='" & SqlText(txtProductCode.Text) & "'")
                txtPackQuantity.Text = db.ExecuteScalar("Select PackQuantity from ProductsManager Where Code='" & SqlText(txtProductCode.Text) & "'")
                txtQuantity.Text = "1"

                If Me.cmbType.SelectedIndex >= 0 Then

                    txtSalePrice.Text = CDbl(db.ExecuteScalar("Select " & IIf(Me.cmbType.SelectedItem.ToString().ToUpper = "PACK", "LastSalePricePack", "LastSalePriceLoose") & " from ProductsManager Where Code='" & SqlText(txtProductCode.Text) & "'")).ToString("N2")
                    txtPurchasePrice.Text = CDbl(db.ExecuteScalar("Select " & IIf(Me.cmbType.SelectedItem.ToString().ToUpper = "PACK", "LastPurchasePricePack", "LastPurchasePriceLoose") & " from ProductsManager Where Code='" & SqlText(txtProductCode.Text) & "'")).ToString("N2")

                End If
                ' Batch and expiry can only be entered for products that Expires reports on, which
                ' matches the checks in ValidateControls.
                dtpExpiryDate.Enabled = mdlGeneral.Expires(txtProductCode.Text)
                txtBatchNo.Enabled = mdlGeneral.Expires(txtProductCode.Text)
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                db.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same as PopulateProductInfoByCode but keyed on the product name. The code is fetched first,
    ''' the typed text is replaced by the stored name, and the later lookups use that stored name.
    ''' </summary>
    Public Sub PopulateProductInfoByName()
        If cmbProducts.Text.Trim <> String.Empty Then
            Dim db As New DBConn
            Try
                db.Open()
                txtBarcode.Text = db.ExecuteScalar("Select Barcode from ProductsManager Where Name='" & SqlText(cmbProducts.Text) & "'")
                txtProductCode.Text = db.ExecuteScalar("Select Code from ProductsManager Where Name='" & SqlText(cmbProducts.Text) & "'")
                cmbProducts.Text = db.ExecuteScalar("Select Name from ProductsManager Where Name='" & SqlText(cmbProducts.Text) & "'")
                txtPackQuantity.Text = db.ExecuteScalar("Select PackQuantity from ProductsManager Where Name='" & SqlText(cmbProducts.Text) & "'")
                txtQuantity.Text = "1"

                If Me.cmbType.SelectedIndex >= 0 Then
                    txtSalePrice.Text = CDbl(db.ExecuteScalar("Select " & IIf(Me.cmbType.SelectedItem.ToString().ToUpper = "PACK", "LastSalePricePack", "LastSalePriceLoose") & " from ProductsManager Where Name='" & SqlText(cmbProducts.Text) & "'")).ToString("N2")
                    txtPurchasePrice.Text = CDbl(db.ExecuteScalar("Select " & IIf(Me.cmbType.SelectedItem.ToString().ToUpper = "PACK", "LastPurchasePricePack", "LastPurchasePriceLoose") & " from ProductsManager Where Name='" & SqlText(cmbProducts.Text) & "'")).ToString("N2")
                End If
                ' Uses the code fetched above, so this sees the product the name resolved to.
                dtpExpiryDate.Enabled = mdlGeneral.Expires(txtProductCode.Text)
                txtBatchNo.Enabled = mdlGeneral.Expires(txtProductCode.Text)
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                db.Close()
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Lets the user pick a product from FindItem, loads it by code, then moves focus to the
    ''' quantity with its text selected so it can be typed over.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If FindItem.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtProductCode.Text = SelectedFindItemCode
            cmbProducts.Text = SelectedFindItemName
            PopulateProductInfoByCode()
        End If
        txtProductCode.Focus()
        mdlGeneral.SetFocusWithTextSelected(txtQuantity)
    End Sub

    ''' <summary>
    ''' Leaving the code box reloads the product, overwriting any prices typed before.
    ''' </summary>
    Private Sub txtProductCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProductCode.LostFocus
        PopulateProductInfoByCode()
    End Sub
    ''' <summary>
    ''' Returns False only when no product has the scanned barcode, after selecting the barcode text
    ''' and showing a toast. A database error is shown in a message and True is still returned, so
    ''' the caller goes on to AddToGridView, whose validation catches missing fields.
    ''' </summary>
    Public Function LoadInfoForBarcode() As Boolean
        Dim db As New DBConn
        Try
            db.Open()

            ' load Complete info based on this barcode
            If db.ExecuteScalar("Select Name from ProductsManager Where BarCode='" & SqlText(Me.txtBarcode.Text) & "'") Is Nothing Then
                Me.txtBarcode.Select(0, txtBarcode.Text.Length)
                ShowMessageToast(Me, "Barcode not found...", JellyEntityFormSimple.ToastPosition.ScreenCenter, JellyEntityFormSimple.ToastIcon.Information)
                Return False
            End If

            cmbProducts.Text = db.ExecuteScalar("Select Name from ProductsManager Where BarCode='" & SqlText(Me.txtBarcode.Text) & "'")
            txtProductCode.Text = db.ExecuteScalar("Select Code from ProductsManager Where BarCode='" & SqlText(Me.txtBarcode.Text) & "'")
            txtPackQuantity.Text = db.ExecuteScalar("Select PackQuantity from ProductsManager Where Code='" & SqlText(txtProductCode.Text) & "'")
            txtQuantity.Text = "1"

            If Me.cmbType.SelectedIndex >= 0 Then
                txtSalePrice.Text = CDbl(db.ExecuteScalar("Select " & IIf(Me.cmbType.SelectedItem.ToString().ToUpper = "PACK", "LastSalePricePack", "LastSalePriceLoose") & " from ProductsManager Where Code='" & SqlText(txtProductCode.Text) & "'")).ToString("N2")
                txtPurchasePrice.Text = CDbl(db.ExecuteScalar("Select " & IIf(Me.cmbType.SelectedItem.ToString().ToUpper = "PACK", "LastPurchasePricePack", "LastPurchasePriceLoose") & " from ProductsManager Where Code='" & SqlText(txtProductCode.Text) & "'")).ToString("N2")
            End If
            dtpExpiryDate.Enabled = mdlGeneral.Expires(txtProductCode.Text)
            txtBatchNo.Enabled = mdlGeneral.Expires(txtProductCode.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            db.Close()
        End Try
        Return True
    End Function
    Private Sub txtProductName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txtFixedDiscount_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtProfit.KeyUp
    End Sub

    Private Sub txtExtraDiscount_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtExtraDiscount.KeyUp
    End Sub

    Private Sub txtRetailPrice_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSalePrice.KeyUp
    End Sub

    Private Sub txtTradePrice_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPurchasePrice.KeyUp
    End Sub
    ''' <summary>
    ''' Sums the LineTotal cells into the total and also sets the paid amount to that total, so
    ''' every grid change resets the payment to full. A partial payment must be typed after the last
    ''' row change.
    ''' </summary>
    Public Sub UpdateTotals()
        Dim dblTotalAmount As Double = 0.0
        For Each r As DataGridViewRow In dgvPurchase.Rows
            dblTotalAmount = dblTotalAmount + CDbl(r.Cells("LineTotal").Value)
        Next
        ' The Double is assigned without N2 formatting, so 1234.5 shows as 1234.5 rather than
        ' 1,234.50.
        txtTotalAmount.Text = dblTotalAmount
        txtPaidToday.Text = dblTotalAmount
    End Sub
    Private Sub dgvPurchase_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvPurchase.RowsAdded
        UpdateTotals()
    End Sub
    Private Sub dgvPurchase_RowsRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvPurchase.RowsRemoved
        UpdateTotals()
    End Sub
    Private txtRetailPriceTextChanging As Boolean = False
    ''' <summary>
    ''' Profit is the markup on the purchase price: sale 120 and purchase 100 give 20.00. A purchase
    ''' price of 0 gives 0.00 and avoids dividing by zero; nothing changes until both prices are
    ''' numeric.
    ''' </summary>
    Private Sub txtTradePrice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPurchasePrice.TextChanged
        If IsNumeric(txtSalePrice.Text) And txtSalePrice.Text <> String.Empty And (IsNumeric(txtPurchasePrice.Text) And txtPurchasePrice.Text <> String.Empty) Then
            If txtPurchasePrice.Text = 0.0 Then
                txtProfit.Text = "0.00"
            Else
                txtProfit.Text = ((txtSalePrice.Text - txtPurchasePrice.Text) / txtPurchasePrice.Text * 100).ToString("N2")
            End If
        End If
    End Sub
    Private txtTradePriceTextChanging As Boolean = False
    ''' <summary>
    ''' Same calculation as txtTradePrice_TextChanged, so editing either price refreshes the profit.
    ''' </summary>
    Private Sub txtRetailPrice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSalePrice.TextChanged
        If IsNumeric(txtSalePrice.Text) And txtSalePrice.Text <> String.Empty And (IsNumeric(txtPurchasePrice.Text) And txtPurchasePrice.Text <> String.Empty) Then
            If txtPurchasePrice.Text = 0.0 Then
                txtProfit.Text = "0.00"
            Else
                txtProfit.Text = ((txtSalePrice.Text - txtPurchasePrice.Text) / txtPurchasePrice.Text * 100).ToString("N2")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Switching between PACK and Loose reloads only the sale price for the current product code;
    ''' the purchase price stays as it was.
    ''' </summary>
    Private Sub cmbType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbType.SelectedIndexChanged
        If txtProductCode.Text.Trim = String.Empty Then
            Exit Sub
        End If
        Dim DB As New DBConn
        Try
            DB.Open()
            txtSalePrice.Text = CType(DB.ExecuteScalar("Select " & IIf(Me.cmbType.SelectedItem.ToString().ToUpper = "PACK", "LastSalePricePack", "LastSalePriceLoose") & " from ProductsManager Where Code='" & SqlText(txtProductCode.Text) & "'"), Double).ToString("N2")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub
    Private Sub cmbProducts_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbProducts.KeyUp
        If e.Control AndAlso e.KeyCode = Keys.F Then
            If FindItem.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtProductCode.Text = SelectedFindItemCode
                cmbProducts.Text = SelectedFindItemName
                PopulateProductInfoByName()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Leaving the name box reloads the product by name, so a typed name fills in the code and
    ''' prices.
    ''' </summary>
    Private Sub cmbProducts_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbProducts.LostFocus
        PopulateProductInfoByName()
    End Sub
    Private Sub cmbProducts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbProducts.SelectedIndexChanged
        PopulateProductInfoByName()
    End Sub
    Private Sub txtFixedDiscount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProfit.TextChanged
    End Sub
    Private Sub txtProductName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub txtProductCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProductCode.TextChanged
    End Sub

    ''' <summary>
    ''' Moves focus to the barcode box on any key press that reaches the form, so scanned input
    ''' lands there.
    ''' </summary>
    Private Sub PurchaseBill_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If txtBarcode.Focused = False Then
            txtBarcode.Focus()
        End If
    End Sub
    Private Sub txtBarcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBarcode.KeyPress
    End Sub
    ''' <summary>
    ''' Enter with a barcode loads the product and adds it to the grid straight away; Ctrl+F loads a
    ''' picked product instead and leaves it in the entry fields for the quantity to be edited.
    ''' </summary>
    Private Sub txtBarcode_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBarcode.KeyUp

        If e.KeyCode = Keys.Enter And txtBarcode.Text.Trim <> String.Empty Then
            'load data based on this product code and populate all controls...
            txtBarcode.Text = txtBarcode.Text.Trim
            If LoadInfoForBarcode() = False Then
                Exit Sub
            End If
            AddToGridView()
        ElseIf e.Control AndAlso e.KeyCode = Keys.F Then
            If FindItem.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtProductCode.Text = SelectedFindItemCode
                cmbProducts.Text = SelectedFindItemName
                PopulateProductInfoByCode()
                txtBarcode.Focus()
                mdlGeneral.SetFocusWithTextSelected(txtQuantity)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checks the three editable columns of every row and stops at the first row with non-numeric
    ''' data; btnSave_Click aborts when this returns False.
    ''' </summary>
    Public Function ValidateGrid() As Boolean
        For Each r As DataGridViewRow In dgvPurchase.Rows
            If Not IsNumeric(r.Cells("Quantity").Value) Or Not IsNumeric(r.Cells("PurchasePrice").Value) Or Not IsNumeric(r.Cells("SalePrice").Value) Then
                MsgBox("Please enter numeric data for Quantity, Sale and Purchase Prices...")
                Return False
            End If
        Next
        Return True
    End Function
    Private bCellValueChanging As Boolean = False
    ''' <summary>
    ''' Recomputes a row after any cell change: the quantity is rounded to an Integer and written
    ''' back, the line total becomes purchase price times quantity, the profit is refreshed and the
    ''' bill totals are summed again. Example: price 12.50 and quantity 4 give a line total of 50.
    ''' </summary>
    Private Sub dgvPurchase_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPurchase.CellValueChanged
        ' Mono raises CellValueChanged even when a cell is set to the value it holds, so the cells set
        ' below would call this handler again without end.
        If bCellValueChanging Then Exit Sub
        bCellValueChanging = True
        Dim LineTotal As Double
        Dim CurrentQuantity As Integer
        Dim PurchasePrice As Object
        Dim SalePrice As Object
        Try
            ' Qty cell was changed
            CurrentQuantity = CType(dgvPurchase.Rows(e.RowIndex).Cells("Quantity").Value, Integer)
            LineTotal = CType(dgvPurchase.Rows(e.RowIndex).Cells(GridColumns.PurchasePrice).Value, Double) * CurrentQuantity

            dgvPurchase.Rows(e.RowIndex).Cells(GridColumns.Quantity).Value = CurrentQuantity
            dgvPurchase.Rows(e.RowIndex).Cells(GridColumns.LineTotal).Value = LineTotal
            SalePrice = dgvPurchase.Rows(e.RowIndex).Cells("SalePrice").Value
            PurchasePrice = dgvPurchase.Rows(e.RowIndex).Cells("PurchasePrice").Value
            If (IsNumeric(SalePrice) And SalePrice <> String.Empty) And (IsNumeric(PurchasePrice) And PurchasePrice <> String.Empty) Then
                If CDbl(PurchasePrice) = 0.0 Then
                    dgvPurchase.Rows(e.RowIndex).Cells("Profit").Value = "0.00"
                Else
                    dgvPurchase.Rows(e.RowIndex).Cells("Profit").Value = ((CDbl(SalePrice) - CDbl(PurchasePrice)) / CDbl(PurchasePrice) * 100).ToString("N2")
                End If
            End If
            UpdateTotals()
        Catch ex As Exception
        End Try
        ' Reset outside the Try, so the guard is cleared even when the recalculation failed.
        bCellValueChanging = False

    End Sub
    Private Sub txtBarcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBarcode.TextChanged
    End Sub
End Class
