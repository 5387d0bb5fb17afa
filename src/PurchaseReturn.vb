' Records purchase returns to suppliers: products are entered by barcode, code, name or a find
' dialog, checked against stock, and gathered into a grid that is saved in one database
' transaction. The product-entry controls hold the pending line, AddToGridView moves it into
' dgvPR, and the grid's RowsAdded and RowsRemoved handlers keep serial numbers and totals in step.
' On save, the header, detail rows, stock and value decrements, batch stock, supplier balance and
' account postings are written together or rolled back together. A caller that sets bViewMode and
' PRID before the form loads gets a read-only display of a saved return instead.
Imports System.Data.SqlServerCe

Public Class PurchaseReturn

#Region "Enums"

    ''' <summary>
    ''' Ordinals are used as cell indexes throughout, so they must follow the order in which
    ''' NewSale_Load adds the grid columns (SrNo is 0 and BatchNo is 9).
    ''' </summary>
    Private Enum GridColumns
        SrNo
        Barcode
        ProductCode
        Name
        PackQuantity
        Type
        ReturnPrice
        Quantity
        LineTotal
        BatchNo
    End Enum

#End Region

#Region "Vars"

    ''' <summary>
    ''' Must be set before the form loads. True locks the header controls, loads PRID into the grid,
    ''' and turns off renumbering and recalculation of totals.
    ''' </summary>
    Public bViewMode As Boolean = False
    Public bShowSaleReturnButton As Boolean = True
    ''' <summary>
    ''' Read only in view mode, where it names the saved return to display.
    ''' </summary>
    Public PRID As Long = -1

    ''' <summary>
    ''' Used by PopulateGrid; the other readers in this class declare their own local rdr.
    ''' </summary>
    Private rdr As SqlCeDataReader
    Private Query As String

    Private DS As DataSet

#End Region

    ''' <summary>
    ''' Suppliers and products are loaded before the grid is built. Setting cmbType raises
    ''' cmbType_SelectedIndexChanged, which does nothing here because no product code has been
    ''' entered yet.
    ''' </summary>
    Private Sub NewSale_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Application.DoEvents()

        PopulateSuppliers()
        ' The account is fixed to the first item and cannot be changed, so btnSave_Click always
        ' posts the paid amount to that account.
        cmbAccounts.SelectedIndex = 0
        cmbAccounts.Enabled = False
        cmbType.SelectedIndex = 1
        PopulateProducts()

        ' The order of these columns must match GridColumns, because cells are read by enum
        ' ordinal when saving and merging.
        dgvPR.Columns.Add("SRNo", "SR#")
        dgvPR.Columns.Add("Barcode", "Barcode")
        dgvPR.Columns.Add("ProductCode", "Product Code")
        dgvPR.Columns.Add("ProductName", "Name")
        dgvPR.Columns.Add("PackQuantity", "Pack Quantity")
        dgvPR.Columns.Add("Type", "Type")
        dgvPR.Columns.Add("ReturnPrice", "Return Price")
        dgvPR.Columns.Add("Quantity", "Quantity")
        dgvPR.Columns.Add("LineTotal", "Line Total")
        dgvPR.Columns.Add("BatchNo", "Batch No.")

        ' Hidden columns still exist and keep values; the save reads Type and PackQuantity even
        ' when they are not visible.
        If BusinessType = Melderex.BusinessTypes.Pharmacy Then
            dgvPR.Columns("Barcode").Visible = False
        Else
            dgvPR.Columns("PackQuantity").Visible = False
            dgvPR.Columns("Type").Visible = False
        End If

        dgvPR.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        dgvPR.ColumnHeadersHeight = 50
        dgvPR.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgvPR.Columns("SRNo").Width = 30
        dgvPR.Columns("Barcode").Width = 70
        dgvPR.Columns("ProductCode").Width = 70
        dgvPR.Columns("ProductName").Width = 150
        dgvPR.Columns("PackQuantity").Width = 65
        dgvPR.Columns("Type").Width = 65
        dgvPR.Columns("ReturnPrice").Width = 65
        dgvPR.Columns("Quantity").Width = 60
        dgvPR.Columns("LineTotal").Width = 60
        dgvPR.Columns("BatchNo").Width = 60

        ' Rows stay in entry order, so the SR# written at save time matches each row's position.
        For Each column As DataGridViewColumn In dgvPR.Columns
            column.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        For Each column As DataGridViewColumn In dgvPR.Columns
            column.ReadOnly = True
        Next
        ' Only Quantity cells can be edited in the grid; every other value comes from the entry
        ' controls.
        dgvPR.Columns("Quantity").ReadOnly = False

        ' A new return takes the next free id. View mode instead enlarges the grid over the entry
        ' area and disables editing and saving before loading the stored data.
        If Not bViewMode Then
            txtTotalAmount.Text = "0.00"
            txtPRID.Text = GetNewPRID().ToString
        Else
            dgvPR.Location = New Point(12, 114)
            dgvPR.Width = 731
            dgvPR.Height = 316

            txtTotalAmount.ReadOnly = True
            txtPaidAmount.ReadOnly = True
            txtSupplierInvNo.ReadOnly = True
            cmbSuppliers.Enabled = False
            btnReset.Enabled = False
            btnSave.Enabled = False

            Me.Text = "View Purchase Return"

            PopulateGrid(PRID)
        End If
    End Sub

    ''' <summary>
    ''' Lists active product names in alphabetical order. PopulateProductInfoByName later resolves
    ''' the picked name back to a code.
    ''' </summary>
    Public Sub PopulateProducts()
        cmbProducts.Items.Clear()

        Dim dbCon As New DBConn
        Try
            dbCon.Open()

            Dim rdr As SqlCeDataReader = dbCon.ExecuteReader("Select Name From ProductsManager Where IsActive=1 Order By Name ")
            While rdr.Read
                cmbProducts.Items.Add(rdr("Name"))
            End While
            rdr.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dbCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs two queries. The detail rows are ordered by RowID, which is shown in the SR# column as
    ''' stored because renumbering is off in view mode. The inner join leaves out detail rows whose
    ''' product code has no ProductsManager row. The header query then fills the totals, date and
    ''' supplier. UpdateTotals skips view mode, so the totals shown are the stored ones rather than
    ''' a sum of the rows.
    ''' </summary>
    Private Sub PopulateGrid(ByVal PRID As String)
        Dim dbCon As New DBConn
        Try
            dbCon.Open()

            Query = "  Select RowID, Barcode, ProductCode, [Name], PackQuantity, Type, PR.ReturnPrice, Quantity, Amount AS [LineTotal], BatchNo"
            Query += " From PurchaseReturnDetail PR Inner Join ProductsManager P ON P.Code=PR.ProductCode"
            ' PRID reaches here as a number converted to text, so it is appended without quotes.
            Query += " Where PRID = " & PRID
            Query += " Order By RowID"
            rdr = dbCon.ExecuteReader(Query)
            While rdr.Read
                dgvPR.Rows.Add(rdr("RowID"), rdr("Barcode"), rdr("ProductCode"), rdr("Name"), rdr("PackQuantity"), rdr("Type"), CDbl(rdr("ReturnPrice")).ToString("N2"), rdr("Quantity"), CDbl(rdr("LineTotal")).ToString("N2"), rdr("BatchNo"))
            End While
            rdr.Close()

            Query = "  Select PR.*, S.Name From PurchaseReturn PR Left Outer Join Suppliers S ON S.Code=PR.SupplierCode Where PRID=" & PRID
            rdr = dbCon.ExecuteReader(Query)
            While (rdr.Read())
                txtTotalAmount.Text = CDbl(rdr("TotalAmount")).ToString("N2")
                txtPaidAmount.Text = CDbl(rdr("AppliedAmount")).ToString("N2")
                txtPRID.Text = PRID.ToString
                txtSupplierCode.Text = rdr("SupplierCode")
                dtpDate.Value = rdr("ReturnDate")
                ' The left join yields DBNull for Name when no supplier row matches, and -1 is
                ' used in that case.
                cmbSuppliers.SelectedItem = IIf(rdr("Name") Is System.DBNull.Value, -1, rdr("Name"))
            End While
            rdr.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, GStrTitle)
        Finally
            dbCon.Close()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Lists active supplier names. Picking one raises cmbSuppliers_SelectedIndexChanged, which
    ''' fills txtSupplierCode.
    ''' </summary>
    Public Sub PopulateSuppliers()
        cmbSuppliers.Items.Clear()

        Dim dbCon As New DBConn
        Try
            dbCon.Open()

            Dim rdr As SqlCeDataReader = dbCon.ExecuteReader("Select Name From Suppliers Where IsActive=1 Order By Name")
            While rdr.Read
                cmbSuppliers.Items.Add(rdr("Name"))
            End While
            rdr.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dbCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns MAX(PRID)+1, or 1 when the table is empty (for example, 41 gives 42). If the query
    ''' fails, a message is shown and 0 is returned. The id is computed when the form opens or is
    ''' reset, not at save; if the same id is saved first from elsewhere, btnSave_Click's
    ''' primary-key branch reports it.
    ''' </summary>
    Public Function GetNewPRID() As Long
        Dim PRID As Long

        Dim dbCon As New DBConn
        Try
            dbCon.Open()

            'Assumption is that everytime we start, never than is greater than PRID
            PRID = CLng(dbCon.ExecuteScalar("Select case when Max(PRID) is null then 1 else Max(PRID)+1 end From PurchaseReturn"))
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dbCon.Close()
        End Try

        Return PRID
    End Function

    ''' <summary>
    ''' Checks run in order, and the first failure shows a message, focuses the offending control
    ''' and returns False. The stock check depends on type. For Pack, the stock from
    ''' GetStockForProduct is passed through GetStockForPack with the pack-quantity text before
    ''' comparing. For Loose, it is compared directly. Products for which Expires is true are
    ''' checked against the selected batch only.
    ''' </summary>
    Public Function ValidateControls() As Boolean
        Dim dbCon As New DBConn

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
        ElseIf txtReturnPrice.Text = "" Or Not IsNumeric(txtReturnPrice.Text) Then
            MsgBox("Please enter Return Price in proper format")
            txtReturnPrice.Focus()
            Return False
        ElseIf txtQuantity.Text = "" Or Not IsNumeric(txtQuantity.Text) Then
            MsgBox("Please enter Quantity in proper format")
            txtQuantity.Focus()
            Return False
        ElseIf cmbType.SelectedItem.ToString.ToUpper = "PACK" Then
            Dim bExpires As Boolean = Expires(txtProductCode.Text)

            If bExpires Then
                If (CLng(txtQuantity.Text) > GetStockForPack(txtPackQuantity.Text, GetStockForProduct(txtProductCode.Text, cmbBatchNo.SelectedItem))) Then
                    MsgBox("The selected quantity for [" + cmbProducts.Text + "] with BatchNo [" + cmbBatchNo.SelectedItem + "] exceeds its available stock.")
                    Return False
                End If
            Else
                If (CLng(txtQuantity.Text) > GetStockForPack(txtPackQuantity.Text, GetStockForProduct(txtProductCode.Text))) Then
                    MsgBox("The selected quantity for [" & cmbProducts.Text & "] exceeds its available stock.")
                    Return False
                End If
            End If
        ElseIf cmbType.SelectedItem.ToString.ToUpper = "LOOSE" Then
            Dim bExpires As Boolean = Expires(txtProductCode.Text)

            If bExpires Then
                If (CLng(txtQuantity.Text) > GetStockForProduct(txtProductCode.Text, cmbBatchNo.SelectedItem)) Then
                    MsgBox("The selected quantity for [" + cmbProducts.Text + "] with BatchNo [" + cmbBatchNo.SelectedItem + "] exceeds its available stock.")
                    Return False
                End If
            Else
                If (CLng(txtQuantity.Text) > GetStockForProduct(txtProductCode.Text)) Then
                    MsgBox("The selected quantity for [" & cmbProducts.Text & "] exceeds its available stock.")
                    Return False
                End If
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Ctrl+F opens the find dialog. On OK, the shared selected code and name are copied in and the
    ''' rest of the line is reloaded. Focus then ends on the quantity with its text selected.
    ''' </summary>
    Private Sub txtProductCode_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtProductCode.KeyUp
        If e.Control AndAlso e.KeyCode = Keys.F Then
            If FindItem.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtProductCode.Text = SelectedFindItemCode
                cmbProducts.Text = SelectedFindItemName

                PopulateProductInfoByCode()
            End If

            txtProductCode.Focus()
            SetFocusWithTextSelected(txtQuantity)
        End If 'Ctrl + F
    End Sub

    ''' <summary>
    ''' The same Ctrl+F lookup as in the code box, available from the name box.
    ''' </summary>
    Private Sub cmbProducts_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbProducts.KeyUp
        If e.Control AndAlso e.KeyCode = Keys.F Then
            If FindItem.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtProductCode.Text = SelectedFindItemCode
                cmbProducts.Text = SelectedFindItemName

                PopulateProductInfoByCode()
            End If

            txtProductCode.Focus()
            SetFocusWithTextSelected(txtQuantity)
        End If 'Ctrl + F
    End Sub

    ''' <summary>
    ''' Runs each time focus leaves, even without an edit, so quantity is reset to 1 and the price
    ''' is fetched again.
    ''' </summary>
    Private Sub txtProductCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProductCode.LostFocus
        PopulateProductInfoByCode()
    End Sub

    ''' <summary>
    ''' Enter loads the scanned product and adds it at once with quantity 1. Scanning the same
    ''' product again adds 1 to its existing row through the merge in AddToGridView.
    ''' </summary>
    Private Sub txtBarcode_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBarcode.KeyUp
        If e.KeyCode = Keys.Enter Then
            txtBarcode.Text = txtBarcode.Text.Trim

            'Enter was pressed, load info
            If Not LoadInfoForBarcode() Then Exit Sub

            AddToGridView()
        ElseIf e.Control AndAlso e.KeyCode = Keys.F Then
            If FindItem.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtProductCode.Text = SelectedFindItemCode
                cmbProducts.Text = SelectedFindItemName

                PopulateProductInfoByCode()
            End If

            txtProductCode.Focus()
            SetFocusWithTextSelected(txtQuantity)
        End If 'Ctrl + F
    End Sub

    ''' <summary>
    ''' Lists the batches of the current product that still have stock, sorted by batch number.
    ''' </summary>
    Public Function PopulateBatchNos() As Boolean
        cmbBatchNo.Items.Clear()

        Dim DBCon As New DBConn
        Try
            DBCon.Open()

            Dim rdr As SqlCeDataReader = DBCon.ExecuteReader("Select BatchNo from ExpiryManager Where ProductCode='" & EscapeSql(txtProductCode.Text) & "' And Stock > 0 Order By BatchNo ")
            While rdr.Read
                cmbBatchNo.Items.Add(rdr("BatchNo"))
            End While
            rdr.Close()

            ' The first batch is preselected. With no batches, setting index 0 throws, and the
            ' empty handler leaves nothing selected.
            Try
                cmbBatchNo.SelectedIndex = 0
            Catch ex As Exception

            End Try
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBCon.Close()
        End Try
    End Function

#Region "Grid Add/Removed"

    ''' <summary>
    ''' Recomputes totals and renumbers every row from 1, so a row added with a blank SR# gets its
    ''' number here.
    ''' </summary>
    Private Sub dgvPurchase_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvPR.RowsAdded
        UpdateTotals()

        If Not bViewMode Then
            For I As Integer = 0 To dgvPR.Rows.Count - 1 Step 1
                Dim row As DataGridViewRow = dgvPR.Rows(I)
                row.Cells(GridColumns.SrNo).Value = (I + 1).ToString
            Next
        End If
    End Sub

    ''' <summary>
    ''' After deleting the second of four rows, the remaining rows become 1 to 3. These numbers are
    ''' written as the detail row numbers at save.
    ''' </summary>
    Private Sub dgvPurchase_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvPR.RowsRemoved
        UpdateTotals()

        If Not bViewMode Then
            For I As Integer = 0 To dgvPR.Rows.Count - 1 Step 1
                Dim row As DataGridViewRow = dgvPR.Rows(I)
                row.Cells(GridColumns.SrNo).Value = (I + 1).ToString
            Next
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Takes a fresh id and clears the entry controls. cmbType and the paid amount are not touched
    ''' directly.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        txtPRID.Text = GetNewPRID().ToString
        cmbSuppliers.SelectedIndex = -1
        txtTotalAmount.Text = "0.00"
        txtProductCode.Text = String.Empty
        cmbProducts.Text = String.Empty
        txtQuantity.Text = String.Empty
        txtPackQuantity.Text = String.Empty
        txtReturnPrice.Text = String.Empty
        cmbBatchNo.Items.Clear()

        ' The upper bound is evaluated once, so removing index 0 that many times empties the grid.
        ' Each removal raises RowsRemoved, and the last one leaves both total and paid at "0".
        For I As Integer = 0 To dgvPR.Rows.Count - 1 Step 1
            dgvPR.Rows.RemoveAt(0)
        Next

        txtBarcode.Focus()
        txtBarcode.Text = ""
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Average cost of one pack. The pack quantity is split on x or X, and its first two parts are
    ''' multiplied to give loose units per pack. The product's current value is then divided by its
    ''' stock in packs. For example, "2x10" gives 20 per pack; with 200 loose units and a value of
    ''' 500, that is 10 packs, so 50 per pack. The caller's open connection is used, so the reads
    ''' join the save transaction.
    ''' </summary>
    Public Function GetAverageCostForPack(ByVal ProductCode As String, ByRef dbCon As DBConn) As Double
        Try
            Dim TotalLooseStock As Long = CLng(dbCon.ExecuteScalar("Select CurrentStockLoose from ProductsManager Where Code='" & EscapeSql(ProductCode) & "'"))
            Dim PackQuantity As String = dbCon.ExecuteScalar("Select PackQuantity from ProductsManager Where Code='" & EscapeSql(ProductCode) & "'")
            Dim TotalStock As Double = CDbl(dbCon.ExecuteScalar("Select CurrentValue from ProductsManager Where Code='" & EscapeSql(ProductCode) & "'"))

            Dim splittedArray() As Char = {"x"c, "X"c}
            Dim LoosePerPack As Integer = CInt(PackQuantity.Split(splittedArray)(0)) * CInt(PackQuantity.Split(splittedArray)(1))

            ' IIf evaluates both branches, so the division still runs at zero stock.
            ' Floating-point division yields infinity or NaN rather than an error there, and 0 is
            ' returned.
            Return IIf(TotalLooseStock <= 0, 0, TotalStock / (TotalLooseStock / LoosePerPack))
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally

        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Average cost of one loose unit: current value divided by loose stock. For example, 500 over
    ''' 200 gives 2.5. Zero or negative stock gives 0, and a failed read shows a message and gives
    ''' 0.
    ''' </summary>
    Public Function GetAverageCostForLoose(ByVal ProductCode As String, ByRef dbCon As DBConn) As Double
        Try
            Dim TotalLooseStock As Long = CLng(dbCon.ExecuteScalar("Select CurrentStockLoose from ProductsManager Where Code='" & EscapeSql(ProductCode) & "'"))
            Dim TotalStock As Double = CDbl(dbCon.ExecuteScalar("Select CurrentValue from ProductsManager Where Code='" & EscapeSql(ProductCode) & "'"))

            Dim splittedArray() As Char = {"x"c, "X"c}

            Return IIf(TotalLooseStock <= 0, 0, TotalStock / TotalLooseStock)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally

        End Try

        Return 0
    End Function

    ''' <summary>
    ''' After the checks, every write happens on one connection inside one transaction. The writes
    ''' are the header, then per row: cost, detail, product stock and value, and batch stock. Then
    ''' come the supplier balance and the account postings. Any exception rolls all of it back.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If dgvPR.Rows.Count = 0 Then
            MsgBox("Please add some Product Rows")
            Exit Sub
        ElseIf txtPRID.Text = "" Then
            MsgBox("Please enter some Purchase Return ID")
            Exit Sub
        ElseIf cmbSuppliers.SelectedIndex = -1 Then
            MsgBox("Please select some supplier.")
            cmbSuppliers.Focus()
            Exit Sub
        ElseIf cmbAccounts.SelectedIndex = -1 Then
            MsgBox("Please select some account")
            Exit Sub
        End If

        ' An empty paid amount is treated as 0 so that the CDbl conversions below do not throw.
        If txtPaidAmount.Text = String.Empty Then
            txtPaidAmount.Text = "0"
        End If

        Dim dbCon As New DBConn
        Try
            dbCon.Open()
            dbCon.BeginTransaction()

            ' One id is shared by every Transactions row of this save, linking the account entry
            ' with any Receivables or Payables entry.
            Dim TransactionID As Long = GetNewTransactionID(dbCon)

            dbCon.ExecuteNonQuery(GetCommand_PurchaseReturn_Insert(txtPRID.Text, dtpDate.Value, txtSupplierCode.Text, txtSupplierInvNo.Text, CDbl(txtTotalAmount.Text), CDbl(txtPaidAmount.Text)))
            For I As Integer = 0 To dgvPR.Rows.Count - 1 Step 1
                Dim row As DataGridViewRow = dgvPR.Rows(I)

                Dim AverageCost As Double = 0

                If row.Cells(GridColumns.Type).Value.ToString.ToUpper = "PACK" Then
                    AverageCost = GetAverageCostForPack(row.Cells(GridColumns.ProductCode).Value.ToString, dbCon)
                Else
                    AverageCost = GetAverageCostForLoose(row.Cells(GridColumns.ProductCode).Value.ToString, dbCon)
                End If

                ' For example, a pack costing 50 on average, returned 3 at a time with a line
                ' total of 165, gives COGS 150 and profit 15.
                Dim COGS As Double = AverageCost * row.Cells(GridColumns.Quantity).Value
                Dim Profit As Double = CDbl(row.Cells(GridColumns.LineTotal).Value) - COGS

                dbCon.ExecuteNonQuery(GetCommand_PurchaseReturnDetail_Insert(txtPRID.Text, _
                                                           row.Cells(GridColumns.SrNo).Value, _
                                                           row.Cells(GridColumns.ProductCode).Value, _
                                                           row.Cells(GridColumns.Quantity).Value, _
                                                           CDbl(row.Cells(GridColumns.ReturnPrice).Value), _
                                                           CDbl(row.Cells(GridColumns.LineTotal).Value), _
                                                           row.Cells(GridColumns.Type).Value, _
                                                           COGS, Profit, _
                                                           row.Cells(GridColumns.BatchNo).Value))

                ' Stock is reduced in loose units, and value is reduced by COGS. For a loose line,
                ' with value 500 and stock 200, returning 20 units at 2.5 removes 50, leaving 450
                ' over 180 units: still 2.5 per unit.
                dbCon.ExecuteNonQuery("Update ProductsManager Set CurrentStockLoose=(CurrentStockLoose-" & _
                                      ConvertPackQuantityToLooseIfAny(row.Cells(GridColumns.Type).Value.ToString, row.Cells(GridColumns.PackQuantity).Value.ToString, CLng(row.Cells(GridColumns.Quantity).Value.ToString)).ToString & _
                                      "), CurrentValue = CurrentValue - " & COGS & " Where Code='" & EscapeSql(row.Cells(GridColumns.ProductCode).Value) & "'")

                ' For expiring products, the batch row's stock is also decremented. A count other
                ' than one only shows a message; the loop continues and the save can still commit.
                If Expires(row.Cells(GridColumns.ProductCode).Value, dbCon) Then
                    Dim rowsUpdated As Integer = dbCon.ExecuteNonQuery(GetCommand_ExpiryManager_Update_DecrementStock(row.Cells(GridColumns.ProductCode).Value, row.Cells(GridColumns.BatchNo).Value, ConvertPackQuantityToLooseIfAny(row.Cells(GridColumns.Type).Value, row.Cells(GridColumns.PackQuantity).Value, row.Cells(GridColumns.Quantity).Value)))
                    If rowsUpdated <> 1 Then MsgBox("Rows Updated:(" + rowsUpdated.ToString + ") Expiry Information was not updated properly. Invalid Purchase Return")
                End If
            Next

            ' The supplier balance rises by total minus paid. For example, 165 total and 100 paid
            ' adds 65. In VB, subtraction binds tighter than &, so the difference is computed
            ' before it is joined into the SQL.
            If cmbSuppliers.Text <> "" Then
                dbCon.ExecuteNonQuery("Update Suppliers Set Balance = Balance + " & CDbl(txtTotalAmount.Text) - CDbl(txtPaidAmount.Text) & " Where Code='" & EscapeSql(txtSupplierCode.Text) & "'")
            End If

            ' The selected account records the paid amount as this return's entry, and its value
            ' rises by the same amount.
            dbCon.ExecuteNonQuery(GetCommand_Transactions_Insert(TransactionID, Now, cmbAccounts.SelectedItem, GetSourceName(Sources.Purchase_Return), CLng(txtPRID.Text), GetSourceName(Sources.Purchase_Return), 0, CDbl(txtPaidAmount.Text)))
            dbCon.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue+" & CDbl(txtPaidAmount.Text) & " Where AccountName='" & EscapeSql(cmbAccounts.SelectedItem) & "'")

            ' Any gap between paid and total is posted once. Underpayment goes to Receivables (165
            ' total, 100 paid gives 65). Overpayment goes to Payables. Equal amounts post nothing
            ' more.
            If (CDbl(txtPaidAmount.Text) < CDbl(txtTotalAmount.Text)) Then
                dbCon.ExecuteNonQuery(GetCommand_Transactions_Insert(TransactionID, Now, "Receivables", GetSourceName(Sources.Purchase_Return), CLng(txtPRID.Text), GetSourceName(Sources.Purchase_Return), 0, CDbl(txtTotalAmount.Text) - CDbl(txtPaidAmount.Text)))

                dbCon.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue+" & CDbl(txtTotalAmount.Text) - CDbl(txtPaidAmount.Text) & " Where AccountName='Receivables'")
            Else
                If (CDbl(txtPaidAmount.Text) > CDbl(txtTotalAmount.Text)) Then
                    dbCon.ExecuteNonQuery(GetCommand_Transactions_Insert(TransactionID, Now, "Payables", GetSourceName(Sources.Purchase_Return), CLng(txtPRID.Text), GetSourceName(Sources.Purchase_Return), 0, CDbl(txtPaidAmount.Text) - CDbl(txtTotalAmount.Text)))

                    dbCon.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue+" & CDbl(txtPaidAmount.Text) - CDbl(txtTotalAmount.Text) & " Where AccountName='Payables'")
                End If
            End If

            dbCon.CommitTransaction()

            MsgBox("Purchase Returned.")
        Catch ex As Exception
            ' Undoes every write of this save. A duplicate return id is recognised by the error
            ' text prefix and gets its own message.
            dbCon.RollbackTransaction()

            If ex.Message.StartsWith("Violation of PRIMARY KEY") Then
                MsgBox("This Purchase Return already exists. Please press the Reset button to enter a new Purchase Return.")
            Else
                MsgBox(ex.Message)
            End If
        Finally
            dbCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Resolves the chosen supplier name to its code. The save uses txtSupplierCode for both the
    ''' header and the balance update.
    ''' </summary>
    Private Sub cmbSuppliers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSuppliers.SelectedIndexChanged
        Dim dbCon As New DBConn
        Try
            dbCon.Open()

            txtSupplierCode.Text = dbCon.ExecuteScalar("Select [Code] From Suppliers Where Name='" & EscapeSql(cmbSuppliers.SelectedItem) & "'")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dbCon.Close()
        End Try
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If FindItem.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtProductCode.Text = SelectedFindItemCode
            cmbProducts.Text = SelectedFindItemName

            PopulateProductInfoByCode()
        End If

        txtProductCode.Focus()
        SetFocusWithTextSelected(txtQuantity)
    End Sub

    ''' <summary>
    ''' Loads barcode, name and pack quantity for the typed code, then resets quantity to 1. It
    ''' picks the last purchase price column that matches the current type. The batch list is
    ''' enabled only for products for which Expires is true.
    ''' </summary>
    Public Sub PopulateProductInfoByCode()
        If txtProductCode.Text.Trim <> String.Empty Then
            Dim dbCon As New DBConn
            Try
                dbCon.Open()

                txtBarcode.Text = dbCon.ExecuteScalar("Select Barcode from ProductsManager Where Code='" & EscapeSql(txtProductCode.Text) & "'")
                cmbProducts.Text = dbCon.ExecuteScalar("Select Name from ProductsManager Where Code='" & EscapeSql(txtProductCode.Text) & "'")
                txtPackQuantity.Text = dbCon.ExecuteScalar("Select PackQuantity from ProductsManager Where Code='" & EscapeSql(txtProductCode.Text) & "'")
                txtQuantity.Text = "1"

                If cmbType.SelectedIndex >= 0 Then
                    txtReturnPrice.Text = dbCon.ExecuteScalar("Select " & IIf(cmbType.SelectedItem.ToString.ToUpper = "PACK", "LastPurchasePricePack", "LastPurchasePriceLoose") & " from ProductsManager Where Code='" & EscapeSql(txtProductCode.Text) & "'")
                End If

                cmbBatchNo.Enabled = Expires(txtProductCode.Text)
                PopulateBatchNos()
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                dbCon.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same as PopulateProductInfoByCode but keyed on the product name. The price, expiry state and
    ''' batches then follow the code it just looked up.
    ''' </summary>
    Public Sub PopulateProductInfoByName()
        If cmbProducts.Text.Trim <> String.Empty Then
            Dim dbCon As New DBConn
            Try
                dbCon.Open()

                txtBarcode.Text = dbCon.ExecuteScalar("Select Barcode from ProductsManager Where Name='" & EscapeSql(cmbProducts.Text) & "'")
                txtProductCode.Text = dbCon.ExecuteScalar("Select Code from ProductsManager Where Name='" & EscapeSql(cmbProducts.Text) & "'")
                txtPackQuantity.Text = dbCon.ExecuteScalar("Select PackQuantity from ProductsManager Where Name='" & EscapeSql(cmbProducts.Text) & "'")
                txtQuantity.Text = "1"

                If cmbType.SelectedIndex >= 0 Then
                    txtReturnPrice.Text = dbCon.ExecuteScalar("Select " & IIf(cmbType.SelectedItem.ToString.ToUpper = "PACK", "LastPurchasePricePack", "LastPurchasePriceLoose") & " from ProductsManager Where Code='" & EscapeSql(txtProductCode.Text) & "'")
                End If

                cmbBatchNo.Enabled = Expires(txtProductCode.Text)
                PopulateBatchNos()
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                dbCon.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns False when the barcode is blank, not found or the lookup fails, and True after
    ''' loading the product. Setting cmbProducts.SelectedItem can raise
    ''' cmbProducts_SelectedIndexChanged, which runs PopulateProductInfoByName; within this method,
    ''' that is the only route that refreshes cmbBatchNo for a scanned item.
    ''' </summary>
    Public Function LoadInfoForBarcode() As Boolean
        Dim dbCon As New DBConn
        Try
            If txtBarcode.Text.Trim <> String.Empty Then
                dbCon.Open()

                If dbCon.ExecuteScalar("Select Name from ProductsManager Where BarCode='" & EscapeSql(txtBarcode.Text) & "'") Is Nothing Then
                    SetFocusWithTextSelected(txtBarcode)
                    ShowMessageToast(Me, "Barcode not found...", JellyEntityFormSimple.ToastPosition.ScreenCenter, JellyEntityFormSimple.ToastIcon.Information)
                    Return False
                End If

                cmbProducts.SelectedItem = dbCon.ExecuteScalar("Select Name from ProductsManager Where BarCode='" & EscapeSql(txtBarcode.Text) & "'")
                txtProductCode.Text = dbCon.ExecuteScalar("Select Code from ProductsManager Where BarCode='" & EscapeSql(txtBarcode.Text) & "'")
                txtPackQuantity.Text = dbCon.ExecuteScalar("Select PackQuantity from ProductsManager Where Code='" & EscapeSql(txtProductCode.Text) & "'")
                txtQuantity.Text = "1"

                If cmbType.SelectedIndex >= 0 Then
                    ' Unlike the other loaders, this price is formatted to two decimals. A null
                    ' price fails conversion, and the catch returns False.
                    Dim price As Double = dbCon.ExecuteScalar("Select " & IIf(cmbType.SelectedItem.ToString.ToUpper = "PACK", "LastPurchasePricePack", "LastPurchasePriceLoose") & " from ProductsManager Where Code='" & EscapeSql(txtProductCode.Text) & "'")

                    txtReturnPrice.Text = price.ToString("N2")
                End If

            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        Finally
            dbCon.Close()
        End Try

        Return True
    End Function

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddToGridView()
    End Sub

    ''' <summary>
    ''' Validates the pending line and then computes its total, for example price 55 and quantity 3
    ''' gives 165. A row with the same product code is merged by adding the quantity and recomputing
    ''' at that row's own price: 2 at 55 plus 3 becomes 5 and 275. The merge happens whatever type
    ''' or batch the new entry has.
    ''' </summary>
    Public Sub AddToGridView()
        If Not ValidateControls() Then Exit Sub

        'IF SUCCESSFUL, POPULATE GRID AND CLEAR CONTROLS
        Dim LineTotal As Double = CDbl(txtReturnPrice.Text) * CInt(txtQuantity.Text)

        'Check for duplicate item
        Dim bAdded As Boolean = False
        For Each row As DataGridViewRow In dgvPR.Rows
            ' And does not short-circuit, so both sides are evaluated; the blank-code test only
            ' stops a match on empty codes.
            If row.Cells("ProductCode").Value = txtProductCode.Text.Trim And txtProductCode.Text.Trim <> String.Empty Then
                row.Cells(GridColumns.Quantity).Value = CInt(row.Cells(GridColumns.Quantity).Value) + CInt(txtQuantity.Text)
                row.Cells(GridColumns.LineTotal).Value = CDbl(row.Cells(GridColumns.ReturnPrice).Value) * CInt(row.Cells(GridColumns.Quantity).Value)
                bAdded = True
            End If
        Next
        ' SrNo is filled by the RowsAdded handler.
        ' Filled before it is added: Mono's Rows.Add(values) raises RowsAdded before it sets the values.
        If Not bAdded Then
            Dim NewRow As New DataGridViewRow
            ' The batch cell is left blank when the batch list is disabled, meaning the product
            ' does not expire.
            NewRow.CreateCells(dgvPR, "", txtBarcode.Text, txtProductCode.Text, cmbProducts.SelectedItem, txtPackQuantity.Text, cmbType.SelectedItem, txtReturnPrice.Text, txtQuantity.Text, LineTotal, IIf(cmbBatchNo.Enabled, cmbBatchNo.SelectedItem, ""))
            dgvPR.Rows.Add(NewRow)
        End If
        ' A merge adds no row, so RowsAdded does not fire and totals must be recomputed here.
        If bAdded Then UpdateTotals()

        'Clear controls
        txtProductCode.Text = String.Empty
        ' Type and pack quantity are kept, so the next item starts with the same type.
        cmbProducts.Text = String.Empty
        txtQuantity.Text = String.Empty
        txtReturnPrice.Text = String.Empty
        txtBarcode.Text = String.Empty
        cmbBatchNo.SelectedIndex = -1

        ' The last row is selected even when the merged row is elsewhere in the grid.
        dgvPR.Rows(dgvPR.Rows.Count - 1).Selected = True
        dgvPR.CurrentCell = dgvPR.Rows(dgvPR.Rows.Count - 1).Cells(GridColumns.SrNo)

        txtBarcode.Focus()
    End Sub

    Private Sub cmbProducts_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbProducts.LostFocus
        PopulateProductInfoByName()
    End Sub

    Private Sub cmbProducts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbProducts.SelectedIndexChanged
        PopulateProductInfoByName()
    End Sub

    ''' <summary>
    ''' A type change re-reads the price from the pack or loose last purchase price column. The
    ''' quantity is kept.
    ''' </summary>
    Private Sub cmbType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbType.SelectedIndexChanged
        If txtProductCode.Text.Trim <> String.Empty Then
            Dim dbCon As New DBConn
            Try
                dbCon.Open()

                txtReturnPrice.Text = dbCon.ExecuteScalar("Select " & IIf(cmbType.SelectedItem.ToString.ToUpper = "PACK", "LastPurchasePricePack", "LastPurchasePriceLoose") & " from ProductsManager Where Code='" & EscapeSql(txtProductCode.Text) & "'")
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                dbCon.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Sums the line totals and sets both total and paid to that sum, so a paid amount typed
    ''' earlier is overwritten whenever rows change. The result is unformatted (275 shows as "275").
    ''' A cell that fails conversion stops the sum silently.
    ''' </summary>
    Public Sub UpdateTotals()
        Try
            If Not bViewMode Then
                Dim totalAmount As Double = 0

                For Each row As DataGridViewRow In dgvPR.Rows
                    totalAmount += CDbl(row.Cells("LineTotal").Value)
                Next

                txtTotalAmount.Text = totalAmount.ToString()
                txtPaidAmount.Text = totalAmount.ToString()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Doubles single quotes so that text stays inside a SQL string literal, for example "Baby's
    ''' Oil" becomes "Baby''s Oil". Convert.ToString turns Nothing into an empty string.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

End Class
