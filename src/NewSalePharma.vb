' Records a sale invoice: the user adds products by code, name or barcode, each is checked against
' stock and added to a grid, and the grid's line totals drive the subtotal, discount, total and
' change fields. Saving writes the sale header, its detail rows, the stock and stock value, the
' customer balance and the account postings in one transaction, then resets the form for the next
' sale. When bViewMode is set before loading, the form instead shows the stored invoice InvoiceID.
' With bReturnsRegister set as well, it posts a sale return that moves quantities, amounts and
' money back. Totals are kept current by grid events that call UpdateTotals, which chains
' UpdateTotalAmount, UpdateRupeesDiscount and UpdateBalance. A Pharmacy business type shows the
' pack and type fields and hides the barcode; other types do the reverse.
Imports DevExpress.XtraReports.UI
Imports Melderex.JellyEntityFormSimple
Public Class NewSalePharma

    ''' <summary>
    ''' Reader shared through the class; PopulateGrid uses it for both of its queries, and each is
    ''' closed before the next opens.
    ''' </summary>
    Dim rdr As SqlServerCe.SqlCeDataReader
    ''' <summary>
    ''' Query text reused by PopulateGrid and PrintReport; each rebuilds it from scratch before use.
    ''' </summary>
    Dim Query As String
    Dim DS As DataSet
    Dim dbCon As DBConn = New DBConn
    ''' <summary>
    ''' Read once by NewSale_Load, so callers must set it before the form loads. It also changes how
    ''' the grid events and UpdateTotalAmount behave.
    ''' </summary>
    Public bViewMode As Boolean = False
    ''' <summary>
    ''' In view mode, True loads the original sale lines from SalesDetail with Quantity editable so
    ''' a return can be entered; False shows the already recorded return lines from
    ''' SaleReturnDetail.
    ''' </summary>
    Public bShowSaleReturnButton As Boolean = True
    ''' <summary>
    ''' Turns the view into the return screen: sets the title, shows the return controls, and makes
    ''' txtTotalAmount_TextChanged work out the refund or balance.
    ''' </summary>
    Public bReturnsRegister As Boolean = False
    ''' <summary>
    ''' SaleID loaded in view mode; it is read only there, so the -1 default never reaches a query
    ''' for a new sale.
    ''' </summary>
    Public InvoiceID As Long = -1
    ''' <summary>
    ''' Ordinal positions of the grid cells; they must match the order in which NewSale_Load adds
    ''' the columns. Some code indexes cells by literal numbers instead (0 SrNo, 2 ProductCode, 6
    ''' RetailPrice, 7 Quantity, 8 Discount, 9 LineTotal, 10 BatchNo), so a reorder must update
    ''' both.
    ''' </summary>
    Private Enum GridColumns
        SrNo
        Barcode
        ProductCode
        Name
        PackQuantity
        Type
        RetailPrice
        Quantity
        Discount
        LineTotal
        BatchNo
    End Enum

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' SQL literal, e.g. O'Neil
    ''' becomes O''Neil. Convert.ToString turns Nothing into an empty string.
    ''' </summary>
    Private Function QuoteSql(ByVal Value As Object) As String
        Return Convert.ToString(Value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Keeps the date picker on the current time while a new sale is entered; NewSale_Load stops
    ''' the timer in view mode so the stored sale date stays shown.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        dtpSaleDateTime.Value = Now()
    End Sub

    Private Sub NewSale_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Application.DoEvents()
        ' The account is fixed to the first entry and locked, so VerifySave's account check passes
        ' as long as the list has an item.
        cmbAccounts.SelectedIndex = 0
        cmbAccounts.Enabled = False
        If mdlGeneral.BusinessType = mdlGeneral.BusinessTypes.Pharmacy Then
            Me.lblBarcode.Visible = False
            txtBarcode.Visible = False
            lblSalePrice.Text = "Retail Price"
        Else
            lblSalePrice.Text = "Sale Price"
            lblPackQuantity.Visible = False
            txtPackQuantity.Visible = False
            lblType.Visible = False
            cmbType.Visible = False
            ' With the pack and type fields hidden, the barcode, code and name fields are moved up
            ' into the space they leave.
            lblBarcode.Location = New Point(8, 16)
            txtBarcode.Location = New Point(107, 15)
            lblProductCode.Location = New Point(8, 43)
            txtProductCode.Location = New Point(107, 42)
            lblProductName.Location = New Point(8, 72)
            cmbProducts.Location = New Point(107, 69)

        End If
        ' The customer and product lists must be filled before PopulateGrid selects a stored
        ' customer by name in view mode.
        PopulateCustomers()
        PopulateProducts()
        LoadDiscount()
        cmbAccounts.SelectedIndex = 0
        ' Sets a default type, so the price lookups, which read cmbType only when an item is
        ' selected, have one to use.
        cmbType.SelectedIndex = 1
        ' Column order here defines the GridColumns positions and the literal cell numbers used
        ' elsewhere.
        dgvNewSale.Columns.Add("SRNo", "SR#")
        dgvNewSale.Columns.Add("Barcode", "Barcode")
        dgvNewSale.Columns.Add("ProductCode", "Product Code")
        dgvNewSale.Columns.Add("ProductName", "Name")
        dgvNewSale.Columns.Add("PackQuantity", "Pack Quantity")
        dgvNewSale.Columns.Add("Type", "Type")
        dgvNewSale.Columns.Add("RetailPrice", "Retail Price")
        dgvNewSale.Columns.Add("Quantity", "Quantity")
        dgvNewSale.Columns.Add("Discount", "Discount (%)")
        dgvNewSale.Columns.Add("LineTotal", "Line Total")
        dgvNewSale.Columns.Add("BatchNo", "Batch No.")
        If mdlGeneral.BusinessType = mdlGeneral.BusinessTypes.Pharmacy Then
            dgvNewSale.Columns("Barcode").Visible = False
        Else
            dgvNewSale.Columns("PackQuantity").Visible = False
            dgvNewSale.Columns("Type").Visible = False
        End If
        dgvNewSale.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        dgvNewSale.ColumnHeadersHeight = 50
        dgvNewSale.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgvNewSale.Columns("SRNo").Width = 30
        dgvNewSale.Columns("Barcode").Width = 70
        dgvNewSale.Columns("ProductCode").Width = 70
        dgvNewSale.Columns("ProductName").Width = 150
        dgvNewSale.Columns("PackQuantity").Width = 65
        dgvNewSale.Columns("Type").Width = 65
        dgvNewSale.Columns("RetailPrice").Width = 65
        dgvNewSale.Columns("Quantity").Width = 60
        dgvNewSale.Columns("Discount").Width = 60
        dgvNewSale.Columns("LineTotal").Width = 60
        dgvNewSale.Columns("BatchNo").Width = 60

        For Each column As DataGridViewColumn In dgvNewSale.Columns
            column.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        ' Every column is locked and then Quantity is unlocked, so Quantity is the only cell a
        ' user can edit. In new-sale mode an edit reruns the line total through CellValueChanged.
        For Each column As DataGridViewColumn In dgvNewSale.Columns
            column.ReadOnly = True
        Next
        dgvNewSale.Columns("Quantity").ReadOnly = False

        If Not bViewMode Then
            txtTotalAmount.Text = "0.00"
            txtPaidAmount.Text = "0.00"
            ' A new sale takes the next free ID across sales and returns; ResetControls fetches it
            ' again after each save.
            txtSaleID.Text = GetNewSaleID().ToString
        Else
            dgvNewSale.Location = New Point(12, 89)
            dgvNewSale.Width = 731
            dgvNewSale.Height = 399
            txtSubTotal.ReadOnly = True
            txtDiscountRs.ReadOnly = True
            txtTotalAmount.ReadOnly = True
            txtPaidAmount.ReadOnly = True
            txtDiscountPercentage.ReadOnly = True
            cmbCustomers.Enabled = False
            btnReset.Enabled = False
            btnSave.Enabled = False
            btnPrintnSave.Enabled = False


            If bReturnsRegister Then
                Me.Text = "Sale Return"
                btnSaleReturn.Visible = True
                rdRefundCash.Visible = True
                rdUpdateBalance.Visible = True
            Else
                Me.Text = "View Sale"
            End If

            Timer1.Enabled = False
            txtBalance.Visible = False
            lblCustomerBalance.Visible = False

            ' Return entry: the original lines are loaded and Quantity (cell 7) is unlocked again,
            ' because the user types the quantity being returned into it.
            If (bShowSaleReturnButton) Then
                PopulateGrid(InvoiceID, False)
                dgvNewSale.Columns(7).ReadOnly = False
                'Update Balance Option only if cash customer is selected
                If (cmbCustomers.SelectedIndex <= 0) Then
                    ' Index 0 is the blank entry that PopulateCustomers puts first, so a sale
                    ' without a customer can only be refunded in cash.
                    rdRefundCash.Checked = True
                    rdUpdateBalance.Enabled = False
                End If
            Else
                PopulateGrid(InvoiceID, True)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Fills the name list with active products in name order. PopulateProductInfoByName looks
    ''' products up by this name, so that path depends on names matching ProductsManager exactly.
    ''' </summary>
    Sub PopulateProducts()
        cmbProducts.Items.Clear()
        Dim dbCon As DBConn
        dbCon = New DBConn
        Dim rdr As SqlServerCe.SqlCeDataReader
        Try
            dbCon.Open()
            rdr = dbCon.ExecuteReader("Select Name From ProductsManager Where IsActive=1 Order By Name ")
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
    ''' Works out what is still owed on the stored sale as TotalAmount minus PaidAmount, e.g. 1000 −
    ''' 700 = 300. With an empty sale ID, or after an error has been shown, it ends without a value,
    ''' which callers read as 0.
    ''' </summary>
    Public Function GetDueAmount()
        If txtSaleID.Text <> String.Empty Then
            Dim dbCon As DBConn = New DBConn
            Try
                dbCon.Open()
                Dim TotalAmount As Double = dbCon.ExecuteScalar("Select TotalAmount From Sales Where SaleID=" & txtSaleID.Text)
                Dim Paid As Double = dbCon.ExecuteScalar("Select PaidAmount From Sales Where SaleID=" & txtSaleID.Text)
                Dim Due As Double = TotalAmount - Paid
                Return Due
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                dbCon.Close()
            End Try
        End If
    End Function
    ''' <summary>
    ''' Loads the default line discount from Options into the entry field. It runs at load and again
    ''' after each added item, so every new line starts from that default.
    ''' </summary>
    Sub LoadDiscount()
        Dim dbCon As DBConn = New DBConn
        Dim Query As String = ""
        Try
            dbCon.Open()
            Query = "Select Value From Options Where Name='Discount' "
            Me.txtDiscount.Text = dbCon.ExecuteScalar(Query)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dbCon.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Loads a stored invoice: first its lines, taken from SaleReturnDetail when IsReturn is True
    ''' and from SalesDetail otherwise, then its header from SaleReturn or Sales. SaleID is placed
    ''' straight into the SQL, so it must be numeric.
    ''' </summary>
    Private Sub PopulateGrid(ByVal SaleID As String, ByVal IsReturn As Boolean)
        Dim dbCon As DBConn
        dbCon = New DBConn
        Try

            dbCon.Open()
            ' Amount is aliased as LineTotal to match the grid column, and D.RetailPrice takes the
            ' price recorded on the detail row.
            Query = "  Select RowID, Barcode, ProductCode, [Name], PackQuantity, Type, D.RetailPrice, Quantity, Discount, Amount AS [LineTotal], BatchNo"
            ' The inner join drops any detail line whose product code has no ProductsManager row;
            ' Order By RowID keeps the lines in their original order.
            Query = Query & " From " & "(Select * From " & IIf(IsReturn, "SaleReturnDetail", "SalesDetail") & ") D" & " Inner Join ProductsManager P ON P.Code=D.ProductCode"
            Query = Query & " Where SaleID = " & SaleID
            Query = Query & " Order By RowID"
            rdr = dbCon.ExecuteReader(Query)

            While rdr.Read
                ' The row is filled before it is added: Mono's Rows.Add(values) raises RowsAdded before it sets the values.
                Dim NewRow As New DataGridViewRow
                ' RowID goes into the SrNo cell. The return code later uses cell 0 as the key to
                ' SalesDetail and SaleReturnDetail, and RowsAdded does not renumber in view mode,
                ' so the value survives.
                NewRow.CreateCells(dgvNewSale, rdr("RowID"), rdr("Barcode"), rdr("ProductCode"), rdr("Name"), rdr("PackQuantity"), rdr("Type"), CDbl(rdr("RetailPrice")).ToString("N2"), rdr("Quantity"), CDbl(rdr("Discount")).ToString("N2"), CDbl(rdr("LineTotal")).ToString("N2"), rdr("BatchNo"))
                dgvNewSale.Rows.Add(NewRow)
            End While
            rdr.Close()

            ' The left join keeps sales with no customer, which come back with a null Name.
            Query = "  Select INV.*, C.Name From " & IIf(IsReturn, "SaleReturn", "Sales") & " INV" & " Left Outer Join Customers C ON C.Code=INV.CustomerCode"
            Query = Query & " Where SaleID=" & SaleID
            rdr = dbCon.ExecuteReader(Query)

            While rdr.Read
                txtSubTotal.Text = CDbl(rdr("SubTotal")).ToString("N2")
                txtDiscountPercentage.Text = "0.00"
                txtDiscountRs.Text = CDbl(rdr("Discount")).ToString("N2")
                txtSaleID.Text = SaleID.ToString()
                txtCustomerCode.Text = rdr("CustomerCode")
                dtpSaleDateTime.Value = CDate(rdr("SaleDate"))
                cmbCustomers.SelectedItem = IIf(rdr("Name") Is System.DBNull.Value, -1, rdr("Name"))
                txtTotalAmount.Text = CDbl(rdr("TotalAmount")).ToString("N2")
                txtPaidAmount.Text = CDbl(rdr("PaidAmount")).ToString("N2")
            End While
            rdr.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, mdlGeneral.GStrTitle)
        Finally
            dbCon.Close()
            ' Also restores the cursor when loading fails.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' The blank row sorts before every name, so index 0 stands for a sale without a customer.
    ''' VerifySave, SaveSale and the return code test SelectedIndex &lt;= 0 or &gt; 0 for that
    ''' reason.
    ''' </summary>
    Sub PopulateCustomers()
        cmbCustomers.Items.Clear()
        Dim dbCon As DBConn
        dbCon = New DBConn
        Dim rdr As SqlServerCe.SqlCeDataReader
        Try
            dbCon.Open()
            rdr = dbCon.ExecuteReader("Select '' as Name Union All Select Name From Customers Where IsActive=1 Order By Name ")
            While rdr.Read
                cmbCustomers.Items.Add(rdr("Name"))
            End While
            rdr.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dbCon.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Takes the next ID after the highest SaleID in either Sales or SaleReturn, and 1 when both
    ''' are empty; e.g. highest sale 41 and highest return 43 gives 44. Including SaleReturn keeps
    ''' IDs unique after a fully returned sale is deleted from Sales. After an error it returns 0.
    ''' </summary>
    Public Function GetNewSaleID() As Long
        Dim dbCon As DBConn
        dbCon = New DBConn
        Try
            dbCon.Open()
            Return dbCon.ExecuteScalar("Select case when Max(SaleID) is null then 1 else Max(SaleID)+1 end From (Select SaleID From Sales Union All Select SaleID From SaleReturn) S ")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dbCon.Close()
        End Try
    End Function

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintnSave.Click
        If Not VerifySave() Then
            Exit Sub
        Else
            ' The invoice is printed from the form, so before SaveSale resets it for the next sale.
            PrintReport(False)
            SaveSale()
        End If


    End Sub
    ''' <summary>
    ''' Builds the invoice dataset from the form, not from the database: one totals row, one product
    ''' row per grid line (name, quantity, price, discount with blank read as 0, line total), and
    ''' one options row with the business heading and terms. It then previews or prints the report.
    ''' </summary>
    Public Sub PrintReport(ByVal ShowPreview As Boolean)
        Dim Invoice As DSSalesInvoice
        Invoice = New DSSalesInvoice

        ' A blank customer selection prints an empty customer name; txtBalance supplies the change
        ' figure.
        Invoice.Totals.AddTotalsRow(txtSaleID.Text, CDbl(txtSubTotal.Text), CDbl(txtDiscountRs.Text), CDbl(txtTotalAmount.Text), CDbl(txtPaidAmount.Text), IIf(cmbCustomers.SelectedItem = "", "", cmbCustomers.SelectedItem), CDbl(txtBalance.Text))
        For Each rw As DataGridViewRow In dgvNewSale.Rows
            Invoice.Products.AddProductsRow(rw.Cells(3).Value, CInt(rw.Cells(7).Value), CDbl(rw.Cells(6).Value), CDbl(IIf(rw.Cells(8).Value = String.Empty, 0, rw.Cells(8).Value)), CDbl(rw.Cells(9).Value))
        Next
        Dim dbCon As DBConn = New DBConn
        Dim sCompanyName As String
        Dim sAddress1 As String
        Dim sAddress2 As String
        Dim sLicenseNo As String
        Dim sTerms As String
        ' If reading an option fails, the message is shown and the report still runs without the
        ' options row.
        Try
            dbCon.Open()
            Query = "Select Value From Options Where Name='BusinessTitle' "
            sCompanyName = dbCon.ExecuteScalar(Query)
            Query = "Select Value From Options Where Name='AddressLine1' "
            sAddress1 = dbCon.ExecuteScalar(Query)
            Query = "Select Value From Options Where Name='AddressLine2' "
            sAddress2 = dbCon.ExecuteScalar(Query)
            Query = "Select Value From Options Where Name='LicenseNo' "
            sLicenseNo = dbCon.ExecuteScalar(Query)
            Query = "Select Value From Options Where Name='Terms' "
            sTerms = dbCon.ExecuteScalar(Query)
            Invoice.Options.AddOptionsRow(sCompanyName, sAddress1, sAddress2, sLicenseNo, sTerms)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dbCon.Close()
        End Try
        Dim Rpt As XtraReportSalesInvoice

        Rpt = New XtraReportSalesInvoice
        Rpt.DataSource = Invoice
        If ShowPreview Then
            Rpt.ShowPreview()
        Else
            Rpt.Print()
        End If
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Checks the entry fields in order before a line is added. The first failure shows a message,
    ''' focuses that field and returns False. The stock check compares the quantity with what is on
    ''' hand, converted to packs for PACK lines. Products for which Expires is true are checked
    ''' against the chosen batch. Types other than PACK or LOOSE skip the stock check.
    ''' </summary>
    Public Function ValidateControls() As Boolean
        Dim dbCon As DBConn
        dbCon = New DBConn
        Dim DiscountDBValue As Double = 0
        ' A non-numeric or empty discount counts as 0 here; the check below rejects non-numeric
        ' text separately.
        If Me.txtDiscount.Text <> String.Empty AndAlso IsNumeric(txtDiscount.Text) Then
            DiscountDBValue = txtDiscount.Text
        End If
        If txtProductCode.Text = "" Then
            MsgBox("Please enter Product Code")
            txtProductCode.Focus()
            Return False
        ElseIf cmbProducts.SelectedItem = "" Then
            MsgBox("Please enter Product Name")
            cmbProducts.Focus()
            Return False
        ElseIf cmbType.SelectedIndex = -1 Then
            MsgBox("Please select Type")
            cmbType.Focus()
            Return False
        ElseIf (txtRetailPrice.Text = "" Or Not IsNumeric(txtRetailPrice.Text)) Then
            MsgBox("Please enter Retail Price in proper format")
            txtRetailPrice.Focus()
            Return False
        ElseIf (txtDiscount.Text <> "" And Not IsNumeric(txtDiscount.Text)) Then
            MsgBox("Please enter Discount in proper format")
            txtDiscount.Focus()
            Return False
        ElseIf (DiscountDBValue < 0 Or DiscountDBValue > 100) Then
            MsgBox("Please enter discount between 0 and 100")
            txtDiscount.Focus()
            Return False
        ElseIf txtQuantity.Text = "" Or Not IsNumeric(txtQuantity.Text) Then
            MsgBox("Please enter Quantity in proper format")
            txtQuantity.Focus()
            Return False
        ElseIf cmbType.SelectedItem.ToString.ToUpper = "PACK" Then
            If Expires(txtProductCode.Text) Then
                If CLng(txtQuantity.Text) > GetStockForPack(txtPackQuantity.Text, GetStockForProduct(txtProductCode.Text, CStr(cmbBatchNo.SelectedItem))) Then
                    MsgBox("The selected quantity for [" & cmbProducts.SelectedItem & "] with BatchNo [" & cmbBatchNo.SelectedItem & "] exceeds its available stock.")
                    Return False
                End If
            Else
                If CLng(txtQuantity.Text) > GetStockForPack(txtPackQuantity.Text, GetStockForProduct(txtProductCode.Text)) Then
                    MsgBox("The selected quantity for [" & cmbProducts.SelectedItem & "] exceeds its available stock.")
                    Return False
                End If
            End If
        ElseIf cmbType.SelectedItem.ToString.ToUpper = "LOOSE" Then
            If Expires(txtProductCode.Text) Then
                If CLng(txtQuantity.Text) > GetStockForProduct(txtProductCode.Text, CStr(cmbBatchNo.SelectedItem)) Then
                    MsgBox("The selected quantity for [" & cmbProducts.SelectedItem & "] with BatchNo [" & cmbBatchNo.SelectedItem & "] exceeds its available stock.")
                    Return False
                End If
            Else
                If CLng(txtQuantity.Text) > GetStockForProduct(txtProductCode.Text) Then
                    MsgBox("The selected quantity for [" & cmbProducts.SelectedItem & "] exceeds its available stock.")
                    Return False
                End If
            End If
        End If

        Return True
    End Function
    ''' <summary>
    ''' Ctrl+F opens the product finder, whose choice comes back through mdlGeneral. Focus then
    ''' passes through txtProductCode to the quantity field; once focus leaves txtProductCode, its
    ''' LostFocus handler reloads the product by code.
    ''' </summary>
    Private Sub txtProductCode_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtProductCode.KeyUp
        If e.Control AndAlso e.KeyCode = Keys.F Then
            If FindItem.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtProductCode.Text = mdlGeneral.SelectedFindItemCode
                cmbProducts.Text = mdlGeneral.SelectedFindItemName
                PopulateProductInfoByCode()
            End If
            txtProductCode.Focus()
            SetFocusWithTextSelected(txtQuantity)
        End If
    End Sub
    ''' <summary>
    ''' Same Ctrl+F finder as on the code field, so the search works from either field.
    ''' </summary>
    Private Sub cmbProducts_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbProducts.KeyUp
        If e.Control AndAlso e.KeyCode = Keys.F Then
            If FindItem.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtProductCode.Text = mdlGeneral.SelectedFindItemCode
                cmbProducts.Text = mdlGeneral.SelectedFindItemName
                PopulateProductInfoByCode()
            End If
            txtProductCode.Focus()
            SetFocusWithTextSelected(txtQuantity)
        End If
    End Sub
    ''' <summary>
    ''' Leaving the code field reloads the product details; a blank code is ignored inside
    ''' PopulateProductInfoByCode.
    ''' </summary>
    Private Sub txtProductCode_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProductCode.LostFocus
        PopulateProductInfoByCode()
    End Sub
    ''' <summary>
    ''' Fills barcode, name, pack size and price from the product code, resets the quantity to 1,
    ''' and refreshes the batch list. The price comes from LastSalePricePack or LastSalePriceLoose,
    ''' chosen by the current type.
    ''' </summary>
    Public Sub PopulateProductInfoByCode()
        If txtProductCode.Text.Trim <> String.Empty Then
            Dim dbCon As DBConn
            dbCon = New DBConn
            Try
                dbCon.Open()
                txtBarcode.Text = dbCon.ExecuteScalar("Select Barcode from ProductsManager Where Code='" & QuoteSql(txtProductCode.Text) & "'")
                cmbProducts.Text = dbCon.ExecuteScalar("Select Name from ProductsManager Where Code='" & QuoteSql(txtProductCode.Text) & "'")
                txtPackQuantity.Text = dbCon.ExecuteScalar("Select PackQuantity from ProductsManager Where Code='" & QuoteSql(txtProductCode.Text) & "'")
                txtQuantity.Text = "1"
                If cmbType.SelectedIndex >= 0 Then
                    txtRetailPrice.Text = dbCon.ExecuteScalar("Select " & IIf(cmbType.SelectedItem.ToString.ToUpper = "PACK", "LastSalePricePack", "LastSalePriceLoose") & " from ProductsManager Where Code='" & QuoteSql(txtProductCode.Text) & "'")
                End If
                ' The batch list can only be used for products where Expires is true.
                ' AddToGridView stores a batch only when the list is enabled, but the list is
                ' refilled either way.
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
    ''' Lists the batches of the current product that still have stock, in batch order, and selects
    ''' the first. It never sets a return value, so it always returns False.
    ''' </summary>
    Function PopulateBatchNos() As Boolean

        cmbBatchNo.Items.Clear()
        Dim dbCon As DBConn
        dbCon = New DBConn
        Dim rdr As SqlServerCe.SqlCeDataReader
        Try
            dbCon.Open()
            rdr = dbCon.ExecuteReader("Select BatchNo from ExpiryManager Where ProductCode='" & QuoteSql(txtProductCode.Text) & "' And Stock > 0 Order By BatchNo ")
            While rdr.Read
                cmbBatchNo.Items.Add(rdr("BatchNo"))
            End While
            rdr.Close()
            ' Selecting index 0 throws when no batch has stock; the inner catch ignores that so
            ' the empty list is not reported as an error.
            Try
                cmbBatchNo.SelectedIndex = 0
            Catch ex As Exception
            End Try
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dbCon.Close()
        End Try

    End Function

    ''' <summary>
    ''' Recomputes a row's line total as price × quantity − price × quantity × discount / 100; e.g.
    ''' 12.50 × 4 at 10% gives 50 − 5 = 45. Then it refreshes the form totals. Any exception,
    ''' including from the SalesDetail lookup that runs first, is ignored and the row is left as it
    ''' was.
    ''' </summary>
    Private Sub dgvNewSale_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvNewSale.CellValueChanged
        Dim dbCon As DBConn = New DBConn
        Try
            dbCon.Open()
            Dim PrevQuantity As Integer = dbCon.ExecuteScalar("Select Quantity from SalesDetail Where SaleID=" & txtSaleID.Text & " And RowID=" & dgvNewSale.Rows(e.RowIndex).Cells(0).Value)
            Dim LineTotal As Double = (CDbl(dgvNewSale.Rows(e.RowIndex).Cells(GridColumns.RetailPrice).Value)) * (CInt(dgvNewSale.Rows(e.RowIndex).Cells(GridColumns.Quantity).Value)) - (CDbl(dgvNewSale.Rows(e.RowIndex).Cells(GridColumns.RetailPrice).Value)) * (CInt(dgvNewSale.Rows(e.RowIndex).Cells(GridColumns.Quantity).Value)) * (CDbl(IIf(dgvNewSale.Rows(e.RowIndex).Cells(GridColumns.Discount).Value = String.Empty, 0, dgvNewSale.Rows(e.RowIndex).Cells(GridColumns.Discount).Value)) / 100)
            ' Set only when it differs: Mono raises CellValueChanged even for an equal value, which would recurse here.
            If Not Object.Equals(dgvNewSale.Rows(e.RowIndex).Cells(GridColumns.LineTotal).Value, LineTotal) Then dgvNewSale.Rows(e.RowIndex).Cells(GridColumns.LineTotal).Value = LineTotal
            ' In view mode, the discount percentage is worked out again from the stored rupee
            ' discount, e.g. 20 on a 400 subtotal gives 5.00. Setting it fires
            ' UpdateRupeesDiscount.
            If bViewMode Then
                If CDbl(txtDiscountRs.Text) > 0 Then
                    txtDiscountPercentage.Text = (CDbl(txtDiscountRs.Text) / CDbl(txtSubTotal.Text) * 100).ToString("N2")
                End If
            End If
            UpdateTotals()
        Catch ex As Exception
        Finally
            dbCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Before a save, checks that every grid line has a numeric quantity and that the quantity,
    ''' converted to loose units, does not exceed the product's stock as returned by
    ''' GetStockForProduct without a batch. The first failure shows a toast and returns False.
    ''' </summary>
    Function ValidateGridForBarCode() As Boolean
        For Each row As DataGridViewRow In dgvNewSale.Rows
            If Not IsNumeric(row.Cells("Quantity").Value) Then
                ShowMessageToast(Me, "Please enter numeric data for Quantity...", ToastPosition.ScreenCenter, ToastIcon.Information)
                Return False
            End If
            If ConvertPackQuantityToLooseIfAny(row.Cells("Type").Value.ToString, row.Cells("PackQuantity").Value.ToString, CLng(row.Cells("Quantity").Value)) > GetStockForProduct(row.Cells("ProductCode").Value) Then
                ShowMessageToast(Me, "The selected quantity for [" & row.Cells("ProductName").Value & "] exceeds its available stock.", ToastPosition.ScreenCenter, ToastIcon.Information)
                Return False
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Return check: each remaining row must hold a numeric quantity greater than zero that does
    ''' not exceed what was sold on that line, e.g. sold 5 and entered 6 fails. Lines not being
    ''' returned must therefore be removed from the grid first. Each row's line total and the form
    ''' totals are recomputed as it goes.
    ''' </summary>
    Function ValidateGrid() As Boolean
        ValidateGrid = True
        For Each row As DataGridViewRow In dgvNewSale.Rows
            If IsNumeric(row.Cells(7).Value) Then
                If row.Cells(7).Value > 0 Then
                    Dim dbCon As DBConn = New DBConn
                    Try
                        dbCon.Open()
                        ' Cell 0 holds the stored RowID in view mode, so this reads the quantity
                        ' sold on that same invoice line.
                        Dim SoldQty As Integer = dbCon.ExecuteScalar("Select Quantity from SalesDetail Where SaleID=" & txtSaleID.Text & " And RowID=" & row.Cells(0).Value)
                        If row.Cells(7).Value > SoldQty Then
                            MsgBox("Please enter quantities less than sold")
                            ValidateGrid = False
                            Exit Function
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        ValidateGrid = False
                        Exit Function

                    Finally
                        dbCon.Close()
                    End Try
                    Dim LineTotal As Double = (CDbl(row.Cells(6).Value)) * (CInt(row.Cells(7).Value)) - (CDbl(row.Cells(6).Value)) * (CInt(row.Cells(7).Value)) * (CDbl(IIf(row.Cells(8).Value = String.Empty, 0, row.Cells(8).Value)) / 100)
                    row.Cells(9).Value = LineTotal
                    UpdateTotals()

                Else
                    MsgBox("Please enter Quantity greater than zero")
                    ValidateGrid = False
                    Exit Function
                End If
            Else
                MsgBox("Please enter Quantity in proper format")
                ValidateGrid = False
                Exit Function
            End If
        Next
    End Function

    ''' <summary>
    ''' Totals are recomputed on every add. Serial numbers are rewritten only for a new sale,
    ''' because in view mode cell 0 carries the RowID that the return code needs.
    ''' </summary>
    Private Sub dgvPurchase_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvNewSale.RowsAdded
        UpdateTotals()
        If Not bViewMode Then
            For i As Integer = 0 To dgvNewSale.Rows.Count - 1
                Dim row As DataGridViewRow = dgvNewSale.Rows(i)
                row.Cells(GridColumns.SrNo).Value = (i + 1).ToString
            Next
        End If
    End Sub

    ''' <summary>
    ''' A removed line lowers the totals; in new-sale mode the remaining lines are renumbered 1..n.
    ''' </summary>
    Private Sub dgvPurchase_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvNewSale.RowsRemoved
        If bViewMode Then
            If CDbl(txtDiscountRs.Text) > 0 Then
                txtDiscountPercentage.Text = (CDbl(txtDiscountRs.Text) / CDbl(txtSubTotal.Text) * 100).ToString("N2")
            End If
        End If
        UpdateTotals()
        If Not bViewMode Then
            For i As Integer = 0 To dgvNewSale.Rows.Count - 1
                Dim row As DataGridViewRow = dgvNewSale.Rows(i)
                row.Cells(GridColumns.SrNo).Value = (i + 1).ToString
            Next
        End If
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ResetControls()
    End Sub

    ''' <summary>
    ''' Prepares the form for the next sale: a fresh sale ID, empty entry fields and an empty grid.
    ''' </summary>
    Sub ResetControls()
        txtSaleID.Text = GetNewSaleID().ToString

        cmbCustomers.SelectedIndex = -1
        txtDiscount.Text = "0.00"
        txtTotalAmount.Text = "0.00"
        txtPaidAmount.Text = "0.00"
        txtProductCode.Text = String.Empty
        cmbProducts.Text = String.Empty
        txtQuantity.Text = String.Empty
        txtPackQuantity.Text = String.Empty
        txtDiscount.Text = String.Empty
        txtRetailPrice.Text = String.Empty
        cmbBatchNo.Items.Clear()

        ' The count is taken once before the loop, and each pass removes the first row. Every
        ' removal fires RowsRemoved, which recomputes the totals.
        For i As Integer = 0 To dgvNewSale.Rows.Count - 1
            dgvNewSale.Rows.RemoveAt(0)
        Next

        txtBarcode.Focus()
        cmbCustomers.Text = ""
        txtBarcode.Text = ""
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Average cost of one pack. PackQuantity is read as two numbers split on x or X whose product
    ''' is the loose units per pack, e.g. "10x3" is 30. With value 600 and 120 loose units, stock is
    ''' 120 / 30 = 4 packs and the cost is 600 / 4 = 150. It uses the caller's connection so the
    ''' reads run inside its transaction.
    ''' </summary>
    Function GetAverageCostForPack(ByVal ProductCode As String, ByRef dbCon As DBConn) As Double
        Try
            Dim CurrentStockLoose As Long = dbCon.ExecuteScalar("Select CurrentStockLoose from ProductsManager Where Code='" & QuoteSql(ProductCode) & "'")
            Dim PackQty As String = dbCon.ExecuteScalar("Select PackQuantity from ProductsManager Where Code='" & QuoteSql(ProductCode) & "'")
            Dim CurrentTotalInvestment As Double = dbCon.ExecuteScalar("Select CurrentValue from ProductsManager Where Code='" & QuoteSql(ProductCode) & "'")
            Dim sep() As Char = {"x", "X"}
            Dim Quantity As Integer = (CType(PackQty.Split(sep)(0), Integer) * CType(PackQty.Split(sep)(1), Integer))
            ' Zero or negative loose stock gives a cost of 0 rather than dividing by it.
            Return IIf(CurrentStockLoose <= 0, 0, CurrentTotalInvestment / (CType(CurrentStockLoose, Double) / Quantity))
        Catch ex As Exception
            ' A malformed pack size such as one with no x fails here; the message is shown and the
            ' cost falls back to 0.
            MsgBox(ex.Message)
        Finally
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Average cost of one loose unit as CurrentValue / CurrentStockLoose, e.g. 600 / 120 = 5. Zero
    ''' or negative stock gives 0.
    ''' </summary>
    Function GetAverageCostForLoose(ByVal ProductCode As String, ByRef dbCon As DBConn) As Double
        Try
            Dim CurrentStockLoose As Long = dbCon.ExecuteScalar("Select CurrentStockLoose from ProductsManager Where Code='" & QuoteSql(ProductCode) & "'")
            Dim CurrentTotalInvestment As Double = dbCon.ExecuteScalar("Select CurrentValue from ProductsManager Where Code='" & QuoteSql(ProductCode) & "'")
            Dim sep() As Char = {"x", "X"}
            Return IIf(CurrentStockLoose <= 0, 0, CurrentTotalInvestment / CurrentStockLoose)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Checks run before a sale or a return is posted: there must be lines, a sale ID and an
    ''' account, and the paid field must be numeric, with blank taken as 0.00. For a sale without a
    ''' customer (index 0 or none), the amount received must cover the total: e.g. total 250 with
    ''' 200 received is refused, while with a customer the 50 goes on account.
    ''' </summary>
    Function VerifySave() As Boolean
        If dgvNewSale.Rows.Count = 0 Then
            MsgBox("Please add some Product Rows")
            Return False
        End If
        If txtSaleID.Text = "" Then
            MsgBox("Please enter some Sale ID")
            Return False
        End If
        If cmbAccounts.SelectedIndex = -1 Then
            MsgBox("Please select some account")
            Return False
        End If

        If txtPaidAmount.Text.Trim = String.Empty Then
            txtPaidAmount.Text = "0.00"
        ElseIf Not IsNumeric(txtPaidAmount.Text.Trim) Then
            MsgBox("please enter Cash Received in proper format")
            txtPaidAmount.Focus()
            Return False
        End If
        If cmbCustomers.SelectedIndex <= 0 And CDbl(txtPaidAmount.Text) < CDbl(txtTotalAmount.Text) Then
            MsgBox("For Cash Sale, Cash Received can not be less than the total amount")
            txtPaidAmount.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Runs the form checks, then the stock check across all lines, and saves only if both pass.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If Not VerifySave() Then
            Exit Sub
        ElseIf Not ValidateGridForBarCode() Then
            Exit Sub
        Else
            SaveSale()
        End If
    End Sub

    ''' <summary>
    ''' Posts the sale in one transaction, so a failure at any step rolls all of it back. The steps
    ''' are: header, then for each line the detail row, product stock and value, and batch stock;
    ''' then the customer balance and recovery entry; then the account and receivables postings. On
    ''' success the form is reset.
    ''' </summary>
    Sub SaveSale()
        Dim PaidForThisTransaction As Double = 0
        ' Only the amount owed counts as paid; the rest is change. E.g. 300 received on a 250
        ' total records 250.
        If CDbl(txtPaidAmount.Text) > CDbl(txtTotalAmount.Text) Then
            PaidForThisTransaction = CDbl(txtTotalAmount.Text)
        Else
            PaidForThisTransaction = CDbl(txtPaidAmount.Text)
        End If
        Dim dbCon As DBConn = New DBConn
        Try
            dbCon.Open()
            dbCon.BeginTransaction()
            ' A single transaction ID is used for both the account posting and the receivables
            ' posting below.
            Dim tempTxnID As Long = GetNewTransactionID(dbCon)
            dbCon.ExecuteNonQuery(cmd.GetCommand_NewSale_Insert(txtSaleID.Text, CDbl(txtSubTotal.Text), CDbl(IIf(txtDiscountRs.Text = String.Empty, 0, txtDiscountRs.Text)), CDbl(txtTotalAmount.Text), PaidForThisTransaction, Now, IIf(cmbCustomers.SelectedItem = "", "", txtCustomerCode.Text)), True)
            For RowCounter As Integer = 0 To dgvNewSale.Rows.Count - 1
                Dim row As DataGridViewRow = dgvNewSale.Rows(RowCounter)
                Dim AvgCostPerItem As Double = 0
                ' Pack lines are costed per pack and loose lines per unit, so cost × quantity
                ' stays in the line's own unit. AddToGridView merges repeats of a code, so each
                ' product appears on one row.
                If row.Cells(GridColumns.Type).Value.ToString.ToUpper = "PACK" Then
                    AvgCostPerItem = GetAverageCostForPack(row.Cells(GridColumns.ProductCode).Value.ToString, dbCon)
                Else
                    AvgCostPerItem = GetAverageCostForLoose(row.Cells(GridColumns.ProductCode).Value.ToString, dbCon)
                End If
                ' Investment is the line's cost at average price, and profit is the line total
                ' minus that; e.g. 2 packs at 150 against a 360 line total gives 300 and 60.
                Dim InvestmentForRow As Double = AvgCostPerItem * row.Cells(GridColumns.Quantity).Value
                Dim ProfitForRow As Double = CDbl(row.Cells(GridColumns.LineTotal).Value) - InvestmentForRow

                dbCon.ExecuteNonQuery(cmd.GetCommand_NewSaleDetail_Insert(txtSaleID.Text, RowCounter + 1, row.Cells(GridColumns.ProductCode).Value, row.Cells(GridColumns.Type).Value, row.Cells(GridColumns.RetailPrice).Value, row.Cells(GridColumns.Quantity).Value, IIf(row.Cells(GridColumns.Discount).Value = String.Empty, 0, row.Cells(GridColumns.Discount).Value), row.Cells(GridColumns.LineTotal).Value, InvestmentForRow, ProfitForRow, row.Cells(GridColumns.BatchNo).Value), True)
                ' Stock is kept in loose units, so pack quantities are converted before
                ' subtracting. The stock value drops by quantity × average cost, e.g. 2 packs at
                ' 150 takes 300 off. The cost was read above, before this row's update.
                dbCon.ExecuteNonQuery("Update ProductsManager Set CurrentStockLoose=(CurrentStockLoose-" & ConvertPackQuantityToLooseIfAny(row.Cells(GridColumns.Type).Value.ToString, row.Cells(GridColumns.PackQuantity).Value.ToString, CLng(row.Cells(GridColumns.Quantity).Value.ToString)).ToString & "), CurrentValue = CurrentValue - " & row.Cells(GridColumns.Quantity).Value * AvgCostPerItem & " Where Code='" & QuoteSql(row.Cells(GridColumns.ProductCode).Value) & "'")
                If Expires(row.Cells(GridColumns.ProductCode).Value, dbCon) Then
                    ' The batch stock update should touch exactly one row. Any other count only
                    ' shows a message; the sale is still committed.
                    Dim rowCount As Integer = dbCon.ExecuteNonQuery(cmd.GetCommand_ExpiryManager_Update_DecrementStock(row.Cells(GridColumns.ProductCode).Value, row.Cells(GridColumns.BatchNo).Value, ConvertPackQuantityToLooseIfAny(row.Cells(GridColumns.Type).Value, row.Cells(GridColumns.PackQuantity).Value, row.Cells(GridColumns.Quantity).Value)), True)
                    If rowCount <> 1 Then
                        MsgBox("Rows Updated:(" & rowCount.ToString & ") Expiry Information was not updated properly. Invalid Sale")
                    End If
                End If
            Next
            If cmbCustomers.SelectedIndex > 0 Then
                ' Arithmetic binds tighter than &, so total − paid is computed before it is joined
                ' into the SQL; e.g. 250 − 200 adds 50 to the balance. The recovery entry then
                ' records the amount paid and the new balance.
                dbCon.ExecuteNonQuery("Update Customers Set Balance = Balance + " & CDbl(txtTotalAmount.Text) - PaidForThisTransaction & " Where Code='" & QuoteSql(txtCustomerCode.Text) & "'")
                Dim CustomerBalance As Double = GetCustomerBalance(txtCustomerCode.Text, dbCon)
                dbCon.ExecuteNonQuery(cmd.GetCommand_Recovery_Insert(txtCustomerCode.Text, txtSaleID.Text, dtpSaleDateTime.Value, PaidForThisTransaction, CustomerBalance, ""), True)
            End If
            ' The amount actually paid is posted to the selected account and added to its value.
            dbCon.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(tempTxnID, Now(), cmbAccounts.SelectedItem, GetSourceName(Sources.Invoice), CLng(txtSaleID.Text), GetSourceName(Sources.Invoice), 0, PaidForThisTransaction), True)
            dbCon.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue+" & PaidForThisTransaction & " Where AccountName='" & QuoteSql(cmbAccounts.SelectedItem) & "'")

            ' Any unpaid part, total − paid, e.g. 50, is posted to Receivables and added to that
            ' account.
            If CDbl(txtPaidAmount.Text) < CDbl(txtTotalAmount.Text) Then
                dbCon.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(tempTxnID, Now(), "Receivables", GetSourceName(Sources.Invoice), CLng(txtSaleID.Text), GetSourceName(Sources.Invoice), 0, CDbl(txtTotalAmount.Text) - PaidForThisTransaction), True)
                dbCon.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue+" & CDbl(txtTotalAmount.Text) - PaidForThisTransaction & " Where AccountName='Receivables'")
            End If
            dbCon.CommitTransaction()
            ShowMessageToast(Me, "Sale Saved", ToastPosition.ScreenCenter, ToastIcon.Information)
            ResetControls()
        Catch ex As Exception
            dbCon.RollbackTransaction()
            ' A primary key error means the sale ID is already used; Reset fetches a fresh one.
            If ex.Message.StartsWith("Violation of PRIMARY KEY") Then
                MsgBox("This Invoice already exists. Please press the Reset button to enter a new Invoice.")
            Else
                MsgBox(ex.Message)
            End If
        Finally

            dbCon.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Keeps txtCustomerCode in step with the chosen name. The blank entry finds no row, which
    ''' leaves the code empty, and SaveSale and the return code treat an empty code as no customer.
    ''' </summary>
    Private Sub cmbCustomers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCustomers.SelectedIndexChanged
        Dim dbCon As DBConn = New DBConn
        Try
            dbCon.Open()
            Dim Value As Object = dbCon.ExecuteScalar("Select [Code] From Customers Where Name='" & QuoteSql(cmbCustomers.SelectedItem) & "'")
            If Not Value Is Nothing Then
                txtCustomerCode.Text = Value
            Else
                txtCustomerCode.Text = ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dbCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Posts a return against the loaded sale in one transaction. For each line it moves quantity,
    ''' amount, cost and profit from SalesDetail to SaleReturnDetail and restocks the product and
    ''' batch. It then adjusts the sale header, customer balance, cash account and receivables. It
    ''' commits only if the cash account does not go negative.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaleReturn.Click

        If Not VerifySave() Then
            Exit Sub
        ElseIf Not rdRefundCash.Checked And Not rdUpdateBalance.Checked Then
            MsgBox("Please select Refund Cash or Update Balance Option")
        Else
            ' A sale without a customer has no balance to reduce, so the refund option is forced.
            If cmbCustomers.SelectedIndex <= 0 And Not rdRefundCash.Checked Then
                rdRefundCash.Checked = True
            End If
            If Not ValidateGrid() Then Exit Sub


            Dim dbCon As DBConn = New DBConn
            Try
                dbCon.Open()
                dbCon.BeginTransaction()
                Dim tempTxnID As Long = GetNewTransactionID(dbCon)
                For RowCounter As Integer = 0 To dgvNewSale.Rows.Count - 1
                    Dim row As DataGridViewRow = dgvNewSale.Rows(RowCounter)
                    ' Per-item cost and profit come from the stored sale line, e.g. investment 300
                    ' over 2 items is 150 each. They must be read before the SalesDetail update
                    ' below lowers those totals.
                    Dim AvgCostPerItem As Double = dbCon.ExecuteScalar("Select (Investment/Quantity) AS InvestmentPerItem From SalesDetail Where SaleID=" & txtSaleID.Text & " And RowID=" & row.Cells(0).Value)
                    Dim AvgProfitPerItem As Double = dbCon.ExecuteScalar("Select (Profit/Quantity) AS ProfitPerItem From SalesDetail Where SaleID=" & txtSaleID.Text & " And RowID=" & row.Cells(0).Value)
                    Dim LineTotal As Double = (CDbl(row.Cells(6).Value)) * (CInt(row.Cells(7).Value)) - (CDbl(row.Cells(6).Value)) * (CInt(row.Cells(7).Value)) * (CDbl(IIf(row.Cells(8).Value.ToString = String.Empty, 0, row.Cells(8).Value)) / 100)

                    ' A second return on the same line adds to the existing return row instead of
                    ' inserting one.
                    If dbCon.ExecuteScalar("Select 1 From SaleReturnDetail Where SaleID=" & txtSaleID.Text & " And RowID=" & row.Cells(0).Value) Is Nothing Then
                        dbCon.ExecuteNonQuery(cmd.GetCommand_SaleReturnDetail_Insert(txtSaleID.Text, row.Cells(0).Value, row.Cells(2).Value.ToString, row.Cells(5).Value, CDbl(row.Cells(6).Value), CInt(row.Cells(7).Value), CDbl(row.Cells(8).Value), LineTotal, row.Cells(7).Value * AvgCostPerItem, row.Cells(7).Value * AvgProfitPerItem, row.Cells(10).Value), True)
                    Else
                        dbCon.ExecuteNonQuery("Update SaleReturnDetail Set Amount=Amount+" & LineTotal.ToString & ", Quantity=Quantity+" & CInt(row.Cells(7).Value).ToString & ", Investment=Investment+" & (row.Cells(7).Value * AvgCostPerItem).ToString & ", Profit=Profit+" & (row.Cells(7).Value * AvgProfitPerItem).ToString & " Where SaleID=" & txtSaleID.Text & " And RowID=" & row.Cells(0).Value)
                    End If
                    dbCon.ExecuteNonQuery("Update SalesDetail Set Amount=Amount-" & LineTotal.ToString & ", Quantity=Quantity-" & CInt(row.Cells(7).Value).ToString & ", Investment=Investment-" & (row.Cells(7).Value * AvgCostPerItem).ToString & ", Profit=Profit-" & (row.Cells(7).Value * AvgProfitPerItem).ToString & " Where SaleID=" & txtSaleID.Text & " And RowID=" & row.Cells(0).Value)
                    ' The returned quantity goes back into loose stock, and the stock value is
                    ' raised by the same cost that the sale removed.
                    dbCon.ExecuteNonQuery("Update ProductsManager Set CurrentStockLoose=(CurrentStockLoose+" & ConvertPackQuantityToLooseIfAny(row.Cells(5).Value.ToString, row.Cells(4).Value.ToString, CLng(row.Cells(7).Value.ToString)).ToString & "), CurrentValue = CurrentValue + " & (row.Cells(7).Value * AvgCostPerItem).ToString & " Where Code='" & QuoteSql(row.Cells(2).Value) & "'")
                    If Expires(row.Cells(2).Value, dbCon) Then
                        ' Batch stock is incremented for products where Expires is true; no row
                        ' updated only shows a message.
                        Dim rowCount As Integer = dbCon.ExecuteNonQuery(cmd.GetCommand_ExpiryManager_Update_IncrementStock(row.Cells(2).Value, row.Cells(10).Value, ConvertPackQuantityToLooseIfAny(row.Cells(5).Value, row.Cells(4).Value, row.Cells(7).Value)), True)
                        If rowCount = 0 Then
                            MsgBox("Rows Updated:(" & rowCount.ToString & ") Expiry Information was not updated properly. Invalid Sale Return")
                        End If
                    End If

                Next


                Dim AmountPaidByCustomer As Double = dbCon.ExecuteScalar("Select Discount From Sales Where SaleID=" & txtSaleID.Text)
                Dim TotalAmount As Double = dbCon.ExecuteScalar("Select TotalAmount From Sales Where SaleID=" & txtSaleID.Text)
                Dim Paid As Double = dbCon.ExecuteScalar("Select PaidAmount From Sales Where SaleID=" & txtSaleID.Text)
                ' The due is read from the header before any change to it, so both branches below
                ' use the pre-return figure.
                Dim Due As Double = TotalAmount - Paid
                ' Despite its name, this holds the return total taken from txtTotalAmount.
                Dim PaidAmount As Double = CDbl(txtTotalAmount.Text)

                ' The return header is inserted the first time and accumulated on later returns of
                ' the same sale.
                If dbCon.ExecuteScalar("Select 1 From SaleReturn Where SaleID=" & txtSaleID.Text) Is Nothing Then
                    dbCon.ExecuteNonQuery(cmd.GetCommand_SaleReturn_Insert(txtSaleID.Text, CDbl(txtSubTotal.Text), CDbl(txtDiscountRs.Text), CDbl(txtTotalAmount.Text), CDbl(txtPaidAmount.Text), Now(), IIf(cmbCustomers.SelectedItem = "", "", txtCustomerCode.Text)), True)
                Else
                    dbCon.ExecuteNonQuery("Update SaleReturn Set PaidAmount=PaidAmount+" & CDbl(txtPaidAmount.Text).ToString & ", Discount=Discount+" & CDbl(txtDiscountRs.Text).ToString & ", SubTotal=SubTotal+" & CDbl(txtSubTotal.Text).ToString & ", TotalAmount=TotalAmount+" & CDbl(txtTotalAmount.Text).ToString & " Where SaleID=" & txtSaleID.Text)
                End If

                ' Update Balance, used when the due exceeds the return. E.g. total 1000, paid 700,
                ' due 300, returning 200: the sale drops to 800 with 700 paid, the customer
                ' balance falls by 200, and no cash moves.
                If rdUpdateBalance.Checked Then
                    dbCon.ExecuteNonQuery("Update Sales Set Discount=Discount-" & CDbl(txtDiscountRs.Text).ToString & ", SubTotal=SubTotal-" & CDbl(txtSubTotal.Text).ToString & ", TotalAmount=TotalAmount-" & CDbl(txtTotalAmount.Text).ToString & " Where SaleID=" & txtSaleID.Text)
                    If txtCustomerCode.Text <> "" Then
                        dbCon.ExecuteNonQuery("Update Customers Set Balance = Balance - " & CDbl(txtTotalAmount.Text) & " Where Code='" & QuoteSql(txtCustomerCode.Text) & "'")
                    End If
                Else
                    ' Refund, used when the return covers the due. E.g. total 1000, paid 700, due
                    ' 300, returning 400: paid becomes 700 − 400 + 300 = 600 on a 600 total, the
                    ' customer balance falls by 300, and the paid field's 100 is refunded from the
                    ' selected account.
                    If txtCustomerCode.Text <> "" Then
                        dbCon.ExecuteNonQuery("Update Customers Set Balance = Balance - " & Due.ToString & " Where Code='" & QuoteSql(txtCustomerCode.Text) & "'")
                    End If
                    dbCon.ExecuteNonQuery("Update Sales Set PaidAmount=PaidAmount-" & PaidAmount.ToString & "+" & Due.ToString & ", Discount=Discount-" & CDbl(txtDiscountRs.Text).ToString & ", SubTotal=SubTotal-" & CDbl(txtSubTotal.Text).ToString & ", TotalAmount=TotalAmount-" & CDbl(txtTotalAmount.Text).ToString & " Where SaleID=" & txtSaleID.Text)
                    dbCon.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(tempTxnID, Now, cmbAccounts.SelectedItem, GetSourceName(Sources.Sale_Return), txtSaleID.Text, GetSourceName(Sources.Sale_Return), CDbl(txtPaidAmount.Text), 0), True)
                    dbCon.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue-" & CDbl(txtPaidAmount.Text) & " Where AccountName='" & QuoteSql(cmbAccounts.SelectedItem) & "'")
                End If
                ' A header whose total is within 0.5 of zero means the whole sale was returned, so
                ' it is deleted. Lines that reach zero quantity are removed the same way.
                dbCon.ExecuteNonQuery("Delete From Sales Where abs(TotalAmount) < 0.5 And SaleID=" & txtSaleID.Text)
                dbCon.ExecuteNonQuery("Delete From SalesDetail Where Quantity=0 And SaleID=" & txtSaleID.Text)

                ' Receivables drop by what the customer's balance drops by: the whole return under
                ' Update Balance (where the cash field shows the due left), else the due the refund clears.
                Dim ReceivablesDrop As Double = IIf(rdUpdateBalance.Checked, CDbl(txtTotalAmount.Text), CDbl(txtTotalAmount.Text) - CDbl(txtPaidAmount.Text))
                ' With no due left, as for a cash sale fully paid, the drop is 0 and no
                ' receivables entry is written.
                If ReceivablesDrop > 0 Then
                    dbCon.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(tempTxnID, Now(), "Receivables", GetSourceName(Sources.Sale_Return), CLng(txtSaleID.Text), GetSourceName(Sources.Sale_Return), ReceivablesDrop, 0), True)
                    dbCon.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue-" & ReceivablesDrop & " Where AccountName='Receivables'")
                End If
                ' The return is kept only if the selected account stays non-negative; otherwise
                ' everything is rolled back. After success the return button and options are
                ' cleared, so another return means reopening the form.
                If dbCon.ExecuteScalar("Select AccountValue From Accounts Where AccountName='" & QuoteSql(cmbAccounts.SelectedItem) & "'") < 0 Then
                    MsgBox("Please add sufficient balance to " & cmbAccounts.SelectedItem)
                    dbCon.RollbackTransaction()
                Else
                    dbCon.CommitTransaction()
                    MsgBox("Sale Returned.")
                    btnSaleReturn.Enabled = False
                    rdUpdateBalance.Checked = False
                    rdRefundCash.Checked = False
                End If
            Catch ex As Exception
                dbCon.RollbackTransaction()
                If ex.Message.StartsWith("Violation of PRIMARY KEY") Then
                    MsgBox("This Invoice already exists. Please press the Reset button to enter a new Invoice.")
                Else
                    MsgBox(ex.Message)
                End If
            Finally
                dbCon.Close()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Finder button: fills code and name, loads the product, then moves to the quantity field.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If FindItem.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtProductCode.Text = mdlGeneral.SelectedFindItemCode
            cmbProducts.Text = mdlGeneral.SelectedFindItemName
            PopulateProductInfoByCode()
        End If
        SetFocusWithTextSelected(txtQuantity)
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddToGridView()
    End Sub

    ''' <summary>
    ''' Adds the entered product to the grid after ValidateControls passes. If its code is already
    ''' in the grid, the new quantity is added to that row; otherwise a new row is created. The
    ''' entry fields are then cleared and the default discount reloaded.
    ''' </summary>
    Sub AddToGridView()
        If Not ValidateControls() Then
            Exit Sub
        Else
            ' E.g. price 12.50, quantity 4, discount 10 gives 50 − 5 = 45; a blank discount counts
            ' as 0.
            Dim LineTotal As Double = (CDbl(txtRetailPrice.Text)) * (CInt(txtQuantity.Text)) - (CDbl(txtRetailPrice.Text)) * (CInt(txtQuantity.Text)) * ((IIf(txtDiscount.Text = String.Empty, 0, txtDiscount.Text)) / 100)
            Dim bRowAlreadyExists As Boolean = False
            For Each row As DataGridViewRow In dgvNewSale.Rows
                'If Already Added, then increment its quantity
                If row.Cells("ProductCode").Value = txtProductCode.Text.Trim And txtProductCode.Text.Trim <> String.Empty Then
                    ' Changing the quantity fires CellValueChanged, which recomputes the merged
                    ' row's total using that row's own price and discount, not the ones just
                    ' entered.
                    row.Cells(7).Value = CInt(row.Cells(7).Value) + CInt(txtQuantity.Text)
                    bRowAlreadyExists = True
                End If
            Next
            If Not bRowAlreadyExists Then
                ' The batch is stored only when the batch list is enabled, that is, for products
                ' where Expires is true. Otherwise it is left empty.
                ' Filled before it is added, as in PopulateGrid (Mono raises RowsAdded before Rows.Add(values) sets them).
                Dim NewRow As New DataGridViewRow
                ' SrNo starts empty; RowsAdded numbers the rows once the row is in the grid.
                NewRow.CreateCells(dgvNewSale, "", txtBarcode.Text, txtProductCode.Text, cmbProducts.SelectedItem, txtPackQuantity.Text, cmbType.SelectedItem, txtRetailPrice.Text, txtQuantity.Text, txtDiscount.Text, LineTotal, IIf(cmbBatchNo.Enabled, cmbBatchNo.SelectedItem, ""))
                dgvNewSale.Rows.Add(NewRow)
            End If
            txtProductCode.Text = String.Empty
            cmbProducts.SelectedItem = String.Empty
            txtQuantity.Text = String.Empty
            txtRetailPrice.Text = String.Empty
            txtBarcode.Text = String.Empty
            cmbProducts.Text = ""
            txtPackQuantity.Text = String.Empty
            LoadDiscount()
            ' The last row is selected and made current, so the user can see the line just added.
            dgvNewSale.Rows(dgvNewSale.Rows.Count - 1).Selected = True
            dgvNewSale.CurrentCell = dgvNewSale.Rows(dgvNewSale.Rows.Count - 1).Cells(0)

            txtBarcode.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Changing between pack and loose reloads the matching last sale price for the current
    ''' product.
    ''' </summary>
    Private Sub cmbType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbType.SelectedIndexChanged
        If txtProductCode.Text.Trim <> String.Empty Then
            Dim dbCon As DBConn
            dbCon = New DBConn
            Try
                dbCon.Open()
                txtRetailPrice.Text = dbCon.ExecuteScalar("Select " & IIf(cmbType.SelectedItem.ToString.ToUpper = "PACK", "LastSalePricePack", "LastSalePriceLoose") & " from ProductsManager Where Code='" & QuoteSql(txtProductCode.Text) & "'")
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                dbCon.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' A rupee discount change recomputes the total.
    ''' </summary>
    Private Sub txtDiscountRs_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiscountRs.TextChanged
        UpdateTotalAmount()
    End Sub
    ''' <summary>
    ''' A percentage change recomputes the rupee discount, which through txtDiscountRs_TextChanged
    ''' recomputes the total.
    ''' </summary>
    Private Sub txtDiscountPercentage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiscountPercentage.TextChanged
        UpdateRupeesDiscount()
    End Sub

    ''' <summary>
    ''' Rupee discount = subtotal × percent / 100, e.g. 400 × 5 / 100 = 20; a blank percentage gives
    ''' 0.00. Conversion errors are ignored and leave the old figure.
    ''' </summary>
    Sub UpdateRupeesDiscount()
        Try
            If txtDiscountPercentage.Text = "" Then
                txtDiscountRs.Text = "0.00"
            Else
                txtDiscountRs.Text = CDbl(txtSubTotal.Text) * CDbl(txtDiscountPercentage.Text) / 100
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Subtotal is the sum of the LineTotal cells, e.g. 45 + 355 = 400. The rupee discount is
    ''' updated after the total, but its TextChanged event runs UpdateTotalAmount again, so the
    ''' final total reflects the new discount. Any error stops the chain and is ignored.
    ''' </summary>
    Sub UpdateTotals()
        Try
            'Total =  Sum of LineTotals
            'PercentageDiscount = Discount%
            'DiscountRs = PercentageDiscount X Total
            Dim SubTotal As Double = 0
            For Each row As DataGridViewRow In dgvNewSale.Rows
                SubTotal += row.Cells(GridColumns.LineTotal).Value
            Next
            txtSubTotal.Text = SubTotal.ToString

            UpdateTotalAmount()
            UpdateRupeesDiscount()
            UpdateBalance()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Total = subtotal − rupee discount, with blank read as 0, e.g. 400 − 20 = 380. In new-sale
    ''' mode the amount received is reset to 0.00 each time, so it has to be entered after the lines
    ''' and discount are final.
    ''' </summary>
    Sub UpdateTotalAmount()
        Dim DiscountRsValue As Double = 0
        If (txtDiscountRs.Text = "") Then
            DiscountRsValue = 0
        Else
            DiscountRsValue = CDbl(txtDiscountRs.Text)
        End If
        Try
            txtTotalAmount.Text = CDbl(txtSubTotal.Text) - DiscountRsValue
            If Not bViewMode Then
                txtPaidAmount.Text = "0.00"
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Change due is paid − total, e.g. 500 − 380 = 120.00; a negative figure means the payment is
    ''' short.
    ''' </summary>
    Sub UpdateBalance()
        If txtPaidAmount.Text <> "" Then
            txtBalance.Text = (CDbl(txtPaidAmount.Text) - CDbl(txtTotalAmount.Text)).ToString("N2")
        Else
            txtBalance.Text = ""
        End If
    End Sub
    Private Sub txtProductCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProductCode.TextChanged

    End Sub

    ''' <summary>
    ''' On the return screen, the total is the amount being returned and is compared with what the
    ''' customer still owes on the sale. A larger due selects Update Balance, and the paid field
    ''' shows the due left, e.g. 300 − 200 = 100. Otherwise Refund is selected, and the paid field
    ''' shows the cash to hand back, e.g. 400 − 300 = 100. An equal due gives a refund of 0.
    ''' </summary>
    Private Sub txtTotalAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotalAmount.TextChanged
        If Me.bReturnsRegister Then
            'Treat Total Amount as Returned Amount
            'Find out inoice amount... Then set paid amount as Inovice 
            lblTotalAmount.Text = "Return Amount"
            'If Due Amount > Total, Set PaidAmount as DueAmount-Total
            If GetDueAmount() > CDbl(txtTotalAmount.Text) Then
                rdUpdateBalance.Enabled = True
                rdUpdateBalance.Checked = True
                rdRefundCash.Enabled = False
                lblCashReceived.Text = "Balanced Amount"
                txtPaidAmount.Text = GetDueAmount() - CDbl(txtTotalAmount.Text)
            Else
                rdRefundCash.Enabled = True
                rdRefundCash.Checked = True
                rdUpdateBalance.Enabled = False
                lblCashReceived.Text = "Refunded Amount"
                'Else, set Paid amount as Total amount
                txtPaidAmount.Text = CDbl(txtTotalAmount.Text) - GetDueAmount()
            End If


        End If
    End Sub

    Private Sub txtDiscount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiscount.TextChanged

    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    ''' <summary>
    ''' Leaving the name field, or choosing a name, loads the product by name.
    ''' </summary>
    Private Sub cmbProducts_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbProducts.LostFocus
        PopulateProductInfoByName()
    End Sub

    Private Sub cmbProducts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbProducts.SelectedIndexChanged
        PopulateProductInfoByName()
    End Sub

    ''' <summary>
    ''' Enter on a barcode looks up the product with quantity 1 and, if found, adds it straight to
    ''' the grid.
    ''' </summary>
    Private Sub txtBarcode_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBarcode.KeyUp
        If e.KeyCode = Keys.Enter Then
            txtBarcode.Text = txtBarcode.Text.Trim
            'If Barcode did not return any product, return
            If Not LoadInfoForBarcode() Then Exit Sub
            AddToGridView()
        ElseIf e.Control AndAlso e.KeyCode = Keys.F Then
            If FindItem.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtProductCode.Text = mdlGeneral.SelectedFindItemCode
                cmbProducts.Text = mdlGeneral.SelectedFindItemName
                PopulateProductInfoByCode()
            End If
            txtProductCode.Focus()
            SetFocusWithTextSelected(txtQuantity)
        End If

    End Sub
    ''' <summary>
    ''' Loads a product from its barcode. It returns False, leaving the grid untouched, for an empty
    ''' barcode, an unknown barcode (shown as a toast) or a database error. Selecting the name in
    ''' cmbProducts can also run PopulateProductInfoByName through its SelectedIndexChanged handler,
    ''' and that is the path that fills the batch list.
    ''' </summary>
    Function LoadInfoForBarcode() As Boolean
        Dim dbCon As DBConn
        dbCon = New DBConn
        Try
            If txtBarcode.Text.Trim <> String.Empty Then
                dbCon.Open()
                Dim TempVar As Object = dbCon.ExecuteScalar("Select Name from ProductsManager Where BarCode='" & QuoteSql(txtBarcode.Text) & "'")
                If TempVar Is Nothing Then
                    SetFocusWithTextSelected(txtBarcode)
                    ShowMessageToast(Me, "Barcode not found...", ToastPosition.ScreenCenter, ToastIcon.Information)
                    Return False
                End If
                cmbProducts.SelectedItem = dbCon.ExecuteScalar("Select Name from ProductsManager Where BarCode='" & QuoteSql(txtBarcode.Text) & "'")
                txtProductCode.Text = dbCon.ExecuteScalar("Select Code from ProductsManager Where BarCode='" & QuoteSql(txtBarcode.Text) & "'")
                txtPackQuantity.Text = dbCon.ExecuteScalar("Select PackQuantity from ProductsManager Where Code='" & QuoteSql(txtProductCode.Text) & "'")
                txtQuantity.Text = "1"
                If cmbType.SelectedIndex >= 0 Then
                    ' The price is shown to two decimals here, unlike the by-code and by-name
                    ' lookups, which show the stored value as is.
                    txtRetailPrice.Text = CDbl(dbCon.ExecuteScalar("Select " & IIf(cmbType.SelectedItem.ToString.ToUpper = "PACK", "LastSalePricePack", "LastSalePriceLoose") & " from ProductsManager Where Code='" & QuoteSql(txtProductCode.Text) & "'")).ToString("N2")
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
    ''' <summary>
    ''' Same fill as PopulateProductInfoByCode but keyed by product name; it does nothing when no
    ''' name is selected or the name is blank.
    ''' </summary>
    Sub PopulateProductInfoByName()
        If cmbProducts.SelectedItem IsNot Nothing AndAlso cmbProducts.SelectedItem.Trim <> String.Empty Then
            Dim dbCon As DBConn
            dbCon = New DBConn
            Try
                dbCon.Open()
                txtBarcode.Text = dbCon.ExecuteScalar("Select Barcode from ProductsManager Where Name='" & QuoteSql(cmbProducts.SelectedItem) & "'")
                txtProductCode.Text = dbCon.ExecuteScalar("Select Code from ProductsManager Where Name='" & QuoteSql(cmbProducts.SelectedItem) & "'")
                txtPackQuantity.Text = dbCon.ExecuteScalar("Select PackQuantity from ProductsManager Where Name='" & QuoteSql(cmbProducts.SelectedItem) & "'")
                txtQuantity.Text = "1"
                If cmbType.SelectedIndex >= 0 Then
                    txtRetailPrice.Text = dbCon.ExecuteScalar("Select " & IIf(cmbType.SelectedItem.ToString.ToUpper = "PACK", "LastSalePricePack", "LastSalePriceLoose") & " from ProductsManager Where Code='" & QuoteSql(txtProductCode.Text) & "'")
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

    Private Sub txtRetailPrice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRetailPrice.TextChanged
        RoundTextBox(txtRetailPrice)
    End Sub


    ''' <summary>
    ''' A change to the amount received updates the change figure straight away.
    ''' </summary>
    Private Sub txtPaidAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPaidAmount.TextChanged
        UpdateBalance()
    End Sub


    ''' <summary>
    ''' Preview shows the invoice for the current grid without saving it, and needs at least one
    ''' line.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        If dgvNewSale.Rows.Count = 0 Then
            MsgBox("Please add some Product Rows")
        Else
            PrintReport(True)
        End If
    End Sub

    Private Sub txtBarcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBarcode.TextChanged

    End Sub
End Class
