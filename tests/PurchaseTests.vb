Imports System.Windows.Forms

''' <summary>The purchase jobs (Purchase Bill for both business types, Purchase Register, Purchase Return,
''' Supplier Payments) run through the program's forms, opened from the ribbon.</summary>
Public Class PurchaseTests

    ' Two suppliers and two products: Panadol (packs of 10x10, expiring, sold at 2 a tablet or 200 a pack) and
    ' Bandage (single pieces, no batches, sold at 50, last bought at 25); 5000 in PettyCash.
    Private Shared Sub AddFixtures(db As TestDb, Optional category As String = "Pharmacy")
        ' The category set here decides which bill form the ribbon opens: the pharmacy tests get
        ' PurchaseBillPharma and "General Store" gets PurchaseBill. PettyCash starts at 5000, so
        ' the later cash figures read as 5000 plus or minus what was paid or received.
        db.Exec("Update Options Set Value=@p0 Where Name='BusinessCategory'", category)
        db.Exec("Update Accounts Set AccountValue=5000 Where AccountName='PettyCash'")
        db.AddSupplier(1, "Alpha Pharma")
        db.AddSupplier(2, "Beta Traders")
        ' Pack quantity '10x10' counts as 100 loose units a pack, which is why Panadol's pack
        ' purchase price is saved as 170 for a loose price of 1.7. '1x1' makes a Bandage pack one
        ' unit, so its packs and pieces count alike. Panadol alone has Expires=1, and it is the
        ' product whose pharmacy lines need a batch and expiry date. The barcodes are the ones the
        ' scanning tests type.
        db.Exec("Insert Into ProductsManager (Code, Name, Company, Category, PackQuantity, LastPurchasePriceLoose, LastSalePriceLoose, LastSalePricePack, Specification, Description, IsActive, Expires, Barcode) Values " &
                "(1, 'Panadol', 'General', 'General', '10x10', 0, 2, 200, 'Tablet', 'A1', 1, 1, '01234567890'), " &
                "(2, 'Bandage', 'General', 'General', '1x1', 25, 50, 50, 'Dressing', 'A2', 1, 0, '01234567891')")
    End Sub

    ''' <summary>A saved bill (header and one line) as the purchase screens write it.</summary>
    Private Shared Sub AddBill(db As TestDb, poid As Long, supplier As Long, day As Date, total As Double, applied As Double, Optional product As Long = 2)
        ' The invoice number is "INV-" plus the POID, which the register test reads back as INV-2.
        ' TotalAmount compared with AppliedAmount decides whether the register lists the bill as
        ' open, closed or over-paid.
        db.Exec("Insert Into PurchaseBill (POID, PurchaseDate, SupplierCode, SupplierInvoiceNo, TotalAmount, AppliedAmount) Values (@p0, @p1, @p2, @p3, @p4, @p5)",
                poid, TestDb.Stamp(day), supplier, "INV-" & poid, total, applied)
        ' One Loose line of quantity 1 whose prices and amount all equal the bill total, so header
        ' and line agree. The product defaults to Bandage (code 2).
        db.Exec("Insert Into PurchaseBillDetail (POID, RowID, ProductCode, Quantity, RetailPrice, TradePrice, FixedDiscount, Amount, Type, BatchNo) Values (@p0, 1, @p1, 1, @p2, @p2, 0, @p2, 'Loose', '')",
                poid, product, total)
    End Sub

    ''' <summary>Opens the tab of a register list and double-clicks its first item.</summary>
    Private Shared Sub OpenFirst(lv As ListView)
        ' The list must sit directly on a TabPage inside a TabControl, or these casts fail;
        ' selecting the tab puts the list on screen before its item is picked.
        Dim page = CType(lv.Parent, TabPage)
        CType(page.Parent, TabControl).SelectedTab = page
        lv.Items(0).Selected = True
        ' The double-click goes through the protected OnDoubleClick handler, and the caller then
        ' looks for the view form it opens as an MDI child.
        Raise(lv, "OnDoubleClick", EventArgs.Empty)
        Pump()
    End Sub

    ''' <summary>
    ''' The whole pharmacy save path: one line typed by code, one picked through Find Item, then a
    ''' part payment. 10 × 1.7 = 17 plus 3 × 40 = 120 gives 137. Paying 100 leaves 37 owed, which
    ''' appears as supplier balance -37, Payables 37 and PettyCash 4900.
    ''' </summary>
    <Fact>
    Public Sub PharmacyBillSavesLinesRaisesStockAndBatchAndBooksTheUnpaidPart()
        Using db As New TestDb
            AddFixtures(db)
            ' Batch B1 already holds 5, so saving 10 more of B1 has to add to this row (15) rather
            ' than insert another. Its 2030 expiry survives even though the bill line carries a
            ' date one year ahead.
            db.Exec("Insert Into ExpiryManager (ProductCode, BatchNo, Stock, ExpiryDate) Values (1, 'B1', 5, '2030-01-31 00:00:00')")
            Ui.Run(Sub()
                       Using d As New Dialogs(PickInFindItem("Band"))
                           Dim main = OpenMain()
                           main.BarButtonItem8.PerformClick()
                           Dim f = Child(Of PurchaseBillPharma)(main)
                           ' Panadol by code, 10 tablets: retail 2 from the product, trade 2 less the fixed 15%.
                           TypeAndLeave(f.txtProductCode, "1", f.txtQuantity)
                           Assert.Equal({"Panadol", "10x10", "2.00", "1.7"}, {f.cmbProducts.Text, f.txtPackQuantity.Text, f.txtRetailPrice.Text, f.txtTradePrice.Text})
                           f.txtQuantity.Text = "10"
                           f.txtBatchNo.Text = "B1"
                           ' A date a year ahead is accepted; the third test shows that the
                           ' current moment is refused as an expiry.
                           f.dtpExpiryDate.Value = Date.Today.AddYears(1)
                           f.btnAdd.PerformClick()
                           ' Bandage through Find Item, 3 packs at trade 40 with 5% extra: retail 40 + 20% = 48.
                           f.Button1.PerformClick()
                           f.cmbType.SelectedItem = "Pack"
                           f.txtQuantity.Text = "3"
                           f.txtExtraDiscount.Text = "5"
                           f.txtTradePrice.Text = "40"
                           Assert.Equal("48.00", f.txtRetailPrice.Text)
                           f.btnAdd.PerformClick()
                           ' Paid Today is filled with the full total once lines are added. It is
                           ' overwritten with 100 below to leave part of the bill unpaid.
                           Assert.Equal({"137", "137"}, {f.txtTotalAmount.Text, f.txtPaidToday.Text})
                           f.cmbSuppliers.SelectedItem = "Alpha Pharma"
                           f.txtSupplierInvNo.Text = "INV-7"
                           f.txtPaidToday.Text = "100"
                           ' Button2 is Save. After a successful save the pharmacy form clears
                           ' itself for a new bill, showing the next number 2, an empty grid and a
                           ' zero total.
                           f.Button2.PerformClick()
                           Assert.Equal({"Purchase Bill Saved."}, Said(d))
                           Assert.Equal({"2", "0", "0"}, {f.txtPONo.Text, f.dgvPurchase.Rows.Count.ToString(), f.txtTotalAmount.Text})
                           CloseForms()
                       End Using
                   End Sub)
            Assert.Equal("1 1 INV-7 137 100", Rows(db, "Select POID, SupplierCode, SupplierInvoiceNo, TotalAmount, AppliedAmount From PurchaseBill"))
            ' Panadol is saved as Loose with fixed 15, no extra, amount 17, its batch and the
            ' entered expiry. Bandage is saved as Pack with extra 5 and amount 120. Its batch and
            ' expiry are empty, which is why the expected string ends in two spaces.
            Assert.Equal("1 1 10 Loose 2 1.7 15 0 17 B1 " & TestDb.Stamp(Date.Today.AddYears(1)) & "|2 2 3 Pack 48 40 15 5 120  ",
                         Rows(db, "Select RowID, ProductCode, Quantity, Type, RetailPrice, TradePrice, FixedDiscount, ExtraDiscount, Amount, BatchNo, ExpiryDate From PurchaseBillDetail Order By RowID"))
            ' Stock in loose units (3 packs of 1x1 = 3); the last prices in both units; the batch grows and keeps its date.
            Assert.Equal("1 10 17 1.7 170 2 200|2 3 120 40 40 48 48", Rows(db, "Select Code, CurrentStockLoose, CurrentValue, LastPurchasePriceLoose, LastPurchasePricePack, LastSalePriceLoose, LastSalePricePack From ProductsManager"))
            Assert.Equal("1 B1 15 2030-01-31 00:00:00", Rows(db, "Select * From ExpiryManager"))
            ' Payments gets one row for the 100 paid at once. It is tied to POID 1 and carries the
            ' supplier balance left after the bill, -37.
            Assert.Equal("-37|1 1 100 -37", Rows(db, "Select Balance From Suppliers Where Code=1") & "|" & Rows(db, "Select SupplierCode, POID, PaymentAmount, SupplierBalance From Payments"))
            ' Both entries share TransID 1: the 100 paid sits in PettyCash's debit column and the
            ' unpaid 37 in Payables' credit column, together covering the 137 total.
            Assert.Equal("1 PettyCash Purchase Bill 1 100 0|1 Payables Purchase Bill 1 0 37", Rows(db, "Select TransID, Account, Source, SourceNo, DebitAmount, CreditAmount From Transactions"))
            Assert.Equal("Payables 37|PettyCash 4900", Rows(db, "Select * From Accounts Where AccountName In ('PettyCash', 'Payables') Order By AccountName"))
        End Using
    End Sub

    ''' <summary>
    ''' The refusals come in a fixed order, each checked by a separate Save. Bandage's retail 50
    ''' gives trade 42.5 (50 less the fixed 15%), so the bill total is 42.5.
    ''' </summary>
    <Fact>
    Public Sub PharmacyBillRefusesAMissingLineSupplierOrPaymentAndRollsBackWhenCashIsShort()
        Using db As New TestDb
            AddFixtures(db)
            db.Exec("Update Accounts Set AccountValue=10 Where AccountName='PettyCash'")
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem8.PerformClick()
                           Dim f = Child(Of PurchaseBillPharma)(main)
                           ' Save with an empty grid is refused first.
                           f.Button2.PerformClick()
                           TypeAndLeave(f.txtProductCode, "2", f.txtQuantity)
                           f.txtQuantity.Text = "1"
                           f.btnAdd.PerformClick()
                           ' With a line present, the missing supplier is the next refusal.
                           f.Button2.PerformClick()
                           f.cmbSuppliers.SelectedItem = "Beta Traders"
                           ' A non-numeric paid amount is refused before any comparison. The next
                           ' try, 1000, is then compared with the 42.5 total and refused.
                           f.txtPaidToday.Text = "abc"
                           f.Button2.PerformClick()
                           f.txtPaidToday.Text = "1000"
                           f.Button2.PerformClick()
                           ' Paying the whole 42.5 would leave PettyCash (10) below zero.
                           f.txtPaidToday.Text = "42.5"
                           ' 42.5 equals the total and passes the amount checks, but PettyCash
                           ' holds only 10.
                           f.Button2.PerformClick()
                           Assert.Equal({"Please add some Product Rows", "Please select some supplier.", "please enter Paid amount in proper format",
                                         "Paid Amount can not be greater than Actual Amount", "Please add sufficient balance to PettyCash"}, Said(d))
                           ' After the refused save the line stays on the grid, so the bill can be
                           ' corrected.
                           Assert.Equal(1, f.dgvPurchase.Rows.Count)
                           CloseForms()
                       End Using
                   End Sub)
            ' Nothing was written: no header, detail or transaction rows, Bandage stock still 0,
            ' PettyCash still 10 and Beta's balance still 0.
            Assert.Equal("0 0 0 0 10 0", Rows(db, "Select (Select Count(*) From PurchaseBill), (Select Count(*) From PurchaseBillDetail), (Select Count(*) From Transactions), " &
                                                  "(Select CurrentStockLoose From ProductsManager Where Code=2), (Select AccountValue From Accounts Where AccountName='PettyCash'), (Select Balance From Suppliers Where Code=2)"))
        End Using
    End Sub

    ''' <summary>
    ''' Checks made when a line is added, and what happens when the same product is added twice.
    ''' </summary>
    <Fact>
    Public Sub PharmacyLineNeedsBatchExpiryAndDiscountInRangeAndMergesARepeatedProduct()
        Using db As New TestDb
            AddFixtures(db)
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem8.PerformClick()
                           Dim f = Child(Of PurchaseBillPharma)(main)
                           ' Trade from retail: fixed 15% off, then the extra 5% off the rest; retail from trade: both added on.
                           f.txtExtraDiscount.Text = "5"
                           f.txtRetailPrice.Text = "120"
                           ' 120 less 15% is 102, then 102 less 5% is 96.9.
                           Assert.Equal("96.9", f.txtTradePrice.Text)
                           f.txtTradePrice.Text = "100"
                           ' The two percents are added together rather than compounded: 100 ×
                           ' 1.20 = 120, where 100 × 1.15 × 1.05 would give 120.75.
                           Assert.Equal("120.00", f.txtRetailPrice.Text)
                           ' With extra cleared, typing code 1 reloads retail 2 and trade 1.7 for
                           ' Panadol.
                           f.txtExtraDiscount.Text = ""
                           TypeAndLeave(f.txtProductCode, "1", f.txtQuantity)
                           f.txtQuantity.Text = "5"
                           ' Panadol expires, so adding it without a batch number is refused.
                           f.btnAdd.PerformClick()
                           f.txtBatchNo.Text = "B1"
                           ' The current moment is refused as an expiry date, while the date a
                           ' year ahead set next is accepted.
                           f.dtpExpiryDate.Value = Date.Now
                           f.btnAdd.PerformClick()
                           f.dtpExpiryDate.Value = Date.Today.AddYears(1)
                           ' 90 is refused with the 0 to 100 message even though 90 alone lies
                           ' inside that range. The fixed 15 also applies to the line.
                           f.txtExtraDiscount.Text = "90"
                           f.btnAdd.PerformClick()
                           f.txtExtraDiscount.Text = ""
                           ' With extra empty the line goes in: 5 tablets of B1 at 1.7 = 8.5.
                           f.btnAdd.PerformClick()
                           ' The same product again adds to the quantity of its line at its price; batch stays, totals follow.
                           TypeAndLeave(f.txtProductCode, "1", f.txtQuantity)
                           f.txtQuantity.Text = "5"
                           f.txtBatchNo.Text = "B2"
                           ' The repeat of code 1 adds to the existing line: 5 + 5 = 10 at 1.7 =
                           ' 17. The line keeps batch B1, and B2 is dropped without a second row.
                           f.btnAdd.PerformClick()
                           Assert.Equal({"Please enter Batch No.", "Please enter Expiry Date", "Please enter discount between 0 and 100"}, Said(d))
                           ' On the pharmacy grid, cells 4, 9 and 10 hold quantity, amount and
                           ' batch.
                           Dim line = f.dgvPurchase.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join(" ", r.Cells(4).Value, r.Cells(9).Value, r.Cells(10).Value))
                           Assert.Equal({"10 17 B1"}, line)
                           Assert.Equal("17", f.txtTotalAmount.Text)
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' The general store form has no discount fields. It shows a sale price and a profit percent,
    ''' (sale − purchase) / purchase × 100: (50 − 30) / 30 = 66.67 and (2 − 1.5) / 1.5 = 33.33.
    ''' </summary>
    <Fact>
    Public Sub GeneralStoreBillAddsLinesByBarcodeAndCodeAndSavesThem()
        Using db As New TestDb
            AddFixtures(db, "General Store")
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem8.PerformClick()
                           Dim f = Child(Of PurchaseBill)(main)
                           ' Bandage scanned twice: one line of 2 at the last prices (bought 25, sold 50).
                           For i = 1 To 2
                               ' Enter in the barcode box adds the product at once. The second
                               ' scan of the same barcode raises the line's quantity to 2 instead
                               ' of adding a row.
                               TypeInto(f.txtBarcode, "01234567891", Keys.Enter)
                           Next
                           ' The purchase price changed in the grid: line total and profit follow.
                           f.dgvPurchase.Rows(0).Cells("PurchasePrice").Value = "30"
                           TypeAndLeave(f.txtProductCode, "1", f.txtQuantity)
                           f.txtQuantity.Text = "20"
                           f.txtPurchasePrice.Text = "1.5"
                           f.txtBatchNo.Text = "B7"
                           f.dtpExpiryDate.Value = Date.Today.AddYears(1)
                           f.btnAdd.PerformClick()
                           Dim lines = f.dgvPurchase.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join(" ", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.Value)))
                           ' Grid order is barcode, code, name, quantity, purchase, sale, profit,
                           ' amount, batch, expiry (dd-MMM-yyyy). Bandage has neither batch nor
                           ' expiry, hence the trailing spaces.
                           Assert.Equal({"01234567891 2 Bandage 2 30 50.00 66.67 60  ", "01234567890 1 Panadol 20 1.5 2.00 33.33 30 B7 " & Date.Today.AddYears(1).ToString("dd-MMM-yyyy")}, lines)
                           ' 60 for Bandage plus 20 × 1.5 = 30 for Panadol.
                           Assert.Equal("90", f.txtTotalAmount.Text)
                           f.cmbSuppliers.SelectedItem = "Beta Traders"
                           f.txtPaidToday.Text = "50"
                           f.Button2.PerformClick()
                           Assert.Equal({"Purchase Bill Saved."}, Said(d))
                           CloseForms()
                       End Using
                   End Sub)
            Assert.Equal("1 2 90 50", Rows(db, "Select POID, SupplierCode, TotalAmount, AppliedAmount From PurchaseBill"))
            ' This form stores the sale price in RetailPrice, the purchase price in TradePrice and
            ' the profit percent in FixedDiscount. Every line is saved as Loose.
            Assert.Equal("2 2 50 30 66.67 60 Loose |1 20 2 1.5 33.33 30 Loose B7", Rows(db, "Select ProductCode, Quantity, RetailPrice, TradePrice, FixedDiscount, Amount, Type, BatchNo From PurchaseBillDetail Order By RowID"))
            ' Bandage's last purchase price is the 30 edited in the grid, not the 25 it was loaded
            ' with. Its stock is 2 worth 60.
            Assert.Equal("1 20 30 1.5 2|2 2 60 30 50", Rows(db, "Select Code, CurrentStockLoose, CurrentValue, LastPurchasePriceLoose, LastSalePriceLoose From ProductsManager"))
            Assert.Equal("1 B7 20 " & TestDb.Stamp(Date.Today.AddYears(1)), Rows(db, "Select * From ExpiryManager"))
            ' 90 less the 50 paid leaves 40 owed: balance -40, Payables 40, PettyCash 5000 − 50.
            Assert.Equal("-40 Payables 40|PettyCash 4950", Rows(db, "Select Balance From Suppliers Where Code=2") & " " & Rows(db, "Select * From Accounts Where AccountName In ('PettyCash', 'Payables') Order By AccountName"))
        End Using
    End Sub

    ''' <summary>
    ''' Checks on the general store form, from line entry to a repeated save.
    ''' </summary>
    <Fact>
    Public Sub GeneralStoreBillRefusesNegativeProfitAndAGridValueThatIsNoNumberAndASecondSaveOfTheSameBill()
        Using db As New TestDb
            AddFixtures(db, "General Store")
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem8.PerformClick()
                           Dim f = Child(Of PurchaseBill)(main)
                           TypeAndLeave(f.txtProductCode, "2", f.txtQuantity)
                           ' A purchase price of 60 above the sale price of 50 makes a negative
                           ' profit, so the line is refused. 40 is then accepted.
                           f.txtPurchasePrice.Text = "60"
                           f.btnAdd.PerformClick()
                           f.txtPurchasePrice.Text = "40"
                           f.btnAdd.PerformClick()
                           ' A non-numeric quantity typed into the grid is only caught when
                           ' saving.
                           f.dgvPurchase.Rows(0).Cells("Quantity").Value = "x"
                           f.cmbSuppliers.SelectedItem = "Alpha Pharma"
                           f.txtPaidToday.Text = "0"
                           f.Button2.PerformClick()
                           f.dgvPurchase.Rows(0).Cells("Quantity").Value = "3"
                           f.txtPaidToday.Text = "0"
                           ' 3 × 40 = 120 is saved with nothing paid, so the whole 120 goes onto
                           ' Alpha's balance.
                           f.Button2.PerformClick()
                           ' The pharmacy form in the first test clears itself after saving, but
                           ' this form keeps the saved bill, so a second Save meets the duplicate
                           ' check.
                           f.Button2.PerformClick()
                           Assert.Equal({"Profit can not be negative", "Please enter numeric data for Quantity, Sale and Purchase Prices...", "Purchase Bill Saved.",
                                         "This Purchase Bill already exists. Please press the Reset button to enter a new Bill."}, Said(d))
                           CloseForms()
                       End Using
                   End Sub)
            ' Only one bill exists, with total 120, Bandage stock 3 and balance -120.
            Assert.Equal("1 120 3 -120", Rows(db, "Select Count(*), Sum(TotalAmount), (Select CurrentStockLoose From ProductsManager Where Code=2), (Select Balance From Suppliers Where Code=1) From PurchaseBill"))
        End Using
    End Sub

    <Fact>
    Public Sub RegisterShowsBillsByDateSupplierAndNumberOpensOneAndExportsThemAll()
        ' A unique temporary file name keeps runs apart; the file is deleted in the Finally below.
        Dim file = Path.Combine(Path.GetTempPath(), "melderex-purchase-" & Guid.NewGuid().ToString("N") & ".xls")
        Using db As New TestDb
            AddFixtures(db)
            ' Bill 1 (yesterday, 37 due) is open, bill 2 (paid in full) is closed, bill 3 is 40
            ' days old, and bill 4 is over-paid by 20.
            AddBill(db, 1, 1, Date.Now.AddDays(-1), 137, 100)
            AddBill(db, 2, 2, Date.Now, 170, 170)
            AddBill(db, 3, 1, Date.Today.AddDays(-40), 50, 0)
            AddBill(db, 4, 2, Date.Now.AddDays(-2), 100, 120)
            db.Exec("Insert Into PurchaseReturn (PRID, ReturnDate, SupplierCode, SupplierInvoiceNo, TotalAmount, AppliedAmount) Values (1, @p0, 1, 'RET-1', 30, 30)", TestDb.Stamp(Date.Now))
            Ui.Run(Sub()
                       ' The save-file dialog is answered with the temporary path.
                       Using d As New Dialogs(Function(f) FillFileDialog(f, file))
                           Dim main = OpenMain()
                           main.BarButtonItem32.PerformClick()
                           Dim r = Child(Of PurchaseRegister)(main)
                           ' Open (more than 0.5 due), over-paid, closed, and the returns, for everyone over the last month.
                           Assert.Equal({"1", "4", "2", "1"}, {Ids(r.lvOpenBill), Ids(r.lvReturns), Ids(r.lvClosedBills), Ids(r.lvPurchaseReturns)})
                           ' Open amount 137 and due 37 come from bill 1; the debit of -20 is bill
                           ' 4's 100 − 120.
                           Assert.Equal({"137.00", "37.00", "-20.00"}, {r.txtOpenBillAmount.Text, r.txtOpenBillDueAmount.Text, r.txtBillDebitAmount.Text})
                           r.chkAll.Checked = False
                           ' Unchecking All and pressing Show without a supplier gives the
                           ' supplier message.
                           r.btnShow.PerformClick()
                           r.cmbSuppliers.SelectedItem = "Alpha Pharma"
                           r.dtpFromDate.Value = Date.Today.AddDays(-60)
                           ' Going back 60 days brings in bill 3. The open list then shows 3
                           ' before 1, the older bill first.
                           r.btnShow.PerformClick()
                           Assert.Equal({"3 1", "", "1"}, {Ids(r.lvOpenBill), Ids(r.lvClosedBills), Ids(r.lvPurchaseReturns)})
                           r.txtNo.Text = "2"
                           ' A bill number finds Beta's bill 2 although Alpha stays selected, so
                           ' the number search ignores the supplier filter.
                           r.btnShow.PerformClick()
                           Assert.Equal({"", "2"}, {Ids(r.lvOpenBill), Ids(r.lvClosedBills)})
                           OpenFirst(r.lvClosedBills)
                           Dim v = Child(Of PurchaseBillPharma)(main)
                           Assert.Equal({"View Purchase Bill", "Beta Traders", "INV-2", "170.00", "170.00", "1", "False"},
                                        {v.Text, v.cmbSuppliers.Text, v.txtSupplierInvNo.Text, v.txtTotalAmount.Text, v.txtPaidToday.Text, v.dgvPurchase.Rows.Count.ToString(), v.Button2.Enabled.ToString()})
                           ' Button1 exports. The sheet checked below holds all four bills,
                           ' including bill 3 and the Alpha-only filter's excluded ones, so the
                           ' export does not follow the filters on screen.
                           r.Button1.PerformClick()
                           Assert.Equal({"Please select some supplier", "Export Done!"}, Said(d))
                           CloseForms()
                       End Using
                   End Sub)
        End Using
        Try
            Using stream = IO.File.OpenRead(file)
                Dim sheet = New NPOI.HSSF.UserModel.HSSFWorkbook(stream).GetSheet("Data")
                Dim header = sheet.GetRow(0).Cells.Select(Function(c) c.StringCellValue).ToList()
                Assert.Equal({"POID", "Name"}, {header(0), header.Last()})
                ' Row 0 is the header, so LastRowNum 4 means data rows 1 to 4. The first cell is
                ' the POID and the last is the supplier name.
                Assert.Equal("1 Alpha Pharma|2 Beta Traders|3 Alpha Pharma|4 Beta Traders", String.Join("|", Enumerable.Range(1, sheet.LastRowNum).Select(Function(i) sheet.GetRow(i).GetCell(0).NumericCellValue & " " & sheet.GetRow(i).Cells.Last().StringCellValue)))
            End Using
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    ''' <summary>
    ''' With the General Store category the register opens a bill in PurchaseBill, not in the
    ''' pharmacy form.
    ''' </summary>
    <Fact>
    Public Sub RegisterOpensABillInTheFormOfTheBusinessType()
        Using db As New TestDb
            AddFixtures(db, "General Store")
            AddBill(db, 1, 1, Date.Now, 60, 0)
            Ui.Run(Sub()
                       Using New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem32.PerformClick()
                           OpenFirst(Child(Of PurchaseRegister)(main).lvOpenBill)
                           Dim v = Child(Of PurchaseBill)(main)
                           ' The first six cells are barcode, code, name, quantity, purchase price
                           ' and sale price. The seeded line puts the bill's 60 in both prices.
                           Assert.Equal({"View Purchase Bill", "Alpha Pharma", "60.00", "0.00", "01234567891 2 Bandage 1 60.00 60.00"},
                                        {v.Text, v.cmbSuppliers.Text, v.txtTotalAmount.Text, v.txtPaidToday.Text, String.Join(" ", v.dgvPurchase.Rows(0).Cells.Cast(Of DataGridViewCell)().Take(6).Select(Function(c) c.Value))})
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' Paying the due part of an open bill and taking back the excess of an over-paid one, both
    ''' through PettyCash.
    ''' </summary>
    <Fact>
    Public Sub RegisterPaysAnOpenBillAndTakesBackTheOverpaymentOfAnother()
        Using db As New TestDb
            AddFixtures(db)
            AddBill(db, 1, 1, Date.Now, 137, 100)
            AddBill(db, 4, 2, Date.Now, 100, 120)
            ' The balances match the bills: Alpha owes 37 (-37) and Beta has received 20 too much
            ' (+20). A positive balance means the supplier owes money back.
            db.Exec("Update Suppliers Set Balance=-37 Where Code=1")
            db.Exec("Update Suppliers Set Balance=20 Where Code=2")
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem32.PerformClick()
                           Dim r = Child(Of PurchaseRegister)(main)
                           ' The designer hides the Pay Bill controls and Load removes the Returns & Debits tab: the buttons
                           ' are pressed through their Click, and the tab is put back so that its list can be selected.
                           r.lvOpenBill.Items(0).Selected = True
                           r.cmbAccountsDebit.SelectedItem = "PettyCash"
                           r.txtPayAmount.Text = "50"
                           ' 50 exceeds bill 1's due 37 and is refused.
                           Raise(r.btnPayBill, "OnClick", EventArgs.Empty)
                           r.txtPayAmount.Text = "37"
                           ' Exactly 37 settles bill 1, which moves from the open list to the
                           ' closed one.
                           Raise(r.btnPayBill, "OnClick", EventArgs.Empty)
                           Assert.Equal({"", "1"}, {Ids(r.lvOpenBill), Ids(r.lvClosedBills)})
                           r.TabControl1.TabPages.Add(r.tpReturns)
                           r.TabControl1.SelectedTab = r.tpReturns
                           r.lvReturns.Items(0).Selected = True
                           r.cmbAccounts.SelectedItem = "PettyCash"
                           r.txtReceiveRefund.Text = "10"
                           ' A refund must equal the debit exactly: 10 is refused and 20 is
                           ' accepted, after which bill 4 also moves to the closed list.
                           Raise(r.btnReceiveRefund, "OnClick", EventArgs.Empty)
                           r.txtReceiveRefund.Text = "20"
                           Raise(r.btnReceiveRefund, "OnClick", EventArgs.Empty)
                           Assert.Equal({"Paid amount should be less than or equal to due amount", "Amount Paid.", "Refund amount should be equal to debit amount", "Amount Refunded."}, Said(d))
                           Assert.Equal({"", "1 4"}, {Ids(r.lvReturns), Ids(r.lvClosedBills)})
                           CloseForms()
                       End Using
                   End Sub)
            ' Both suppliers end at 0. Bill 1's applied amount becomes 137, and bill 4's falls
            ' from 120 to 100 once 20 comes back.
            Assert.Equal("1 137 0|4 100 0", Rows(db, "Select POID, AppliedAmount, (Select Balance From Suppliers Where Code=SupplierCode) From PurchaseBill"))
            Assert.Equal("1 PettyCash Pay Bill 1 37 0|2 PettyCash Bill Refund 4 0 20", Rows(db, "Select TransID, Account, Source, SourceNo, DebitAmount, CreditAmount From Transactions"))
            ' 5000 − 37 paid + 20 refunded = 4983.
            Assert.Equal("4983", Rows(db, "Select AccountValue From Accounts Where AccountName='PettyCash'"))
        End Using
    End Sub

    ''' <summary>
    ''' A return takes its lines out of stock at the product's cost, and the supplier owes the part
    ''' not received in cash.
    ''' </summary>
    <Fact>
    Public Sub PurchaseReturnTakesStockFromProductAndBatchAndOpensInViewModeFromTheRegister()
        Using db As New TestDb
            AddFixtures(db)
            ' Panadol has 110 units worth 187 (1.7 each), Bandage 3 worth 120 (40 each), and batch
            ' B1 holds all 110.
            db.Exec("Update ProductsManager Set CurrentStockLoose=110, CurrentValue=187, LastPurchasePriceLoose=1.7 Where Code=1")
            db.Exec("Update ProductsManager Set CurrentStockLoose=3, CurrentValue=120, LastPurchasePriceLoose=40 Where Code=2")
            db.Exec("Insert Into ExpiryManager (ProductCode, BatchNo, Stock, ExpiryDate) Values (1, 'B1', 110, '2030-01-31 00:00:00')")
            db.Exec("Update Suppliers Set Balance=-37 Where Code=1")
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem31.PerformClick()
                           Dim f = Child(Of PurchaseReturn)(main)
                           ' Panadol scanned: one tablet of batch B1 at its last purchase price; Bandage by code, 2 pieces.
                           TypeInto(f.txtBarcode, "01234567890", Keys.Enter)
                           TypeAndLeave(f.txtProductCode, "2", f.txtQuantity)
                           f.txtQuantity.Text = "2"
                           f.btnAdd.PerformClick()
                           ' 1.7 + 2 × 40 = 81.7.
                           Assert.Equal("81.7", f.txtTotalAmount.Text)
                           f.cmbSuppliers.SelectedItem = "Alpha Pharma"
                           f.txtSupplierInvNo.Text = "RET-1"
                           f.txtPaidAmount.Text = "50"
                           f.btnSave.PerformClick()
                           Assert.Equal({"Purchase Returned."}, Said(d))
                           main.BarButtonItem32.PerformClick()
                           ' Opening the return from the register creates a new PurchaseReturn
                           ' form in view mode rather than reusing f, and its Save is disabled.
                           OpenFirst(Child(Of PurchaseRegister)(main).lvPurchaseReturns)
                           Dim v = CType(main.ActiveMdiChild, PurchaseReturn)
                           Assert.NotSame(f, v)
                           Assert.Equal({"View Purchase Return", "Alpha Pharma", "81.70", "50.00", "False", "1 1 Panadol 1 1.70 B1|2 2 Bandage 2 80.00 "},
                                        {v.Text, v.cmbSuppliers.Text, v.txtTotalAmount.Text, v.txtPaidAmount.Text, v.btnSave.Enabled.ToString(),
                                         String.Join("|", v.dgvPR.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join(" ", r.Cells(0).Value, r.Cells(2).Value, r.Cells(3).Value, r.Cells(7).Value, r.Cells(8).Value, r.Cells(9).Value)))})
                           CloseForms()
                       End Using
                   End Sub)
            Assert.Equal("1 1 RET-1 81.7 50", Rows(db, "Select PRID, SupplierCode, SupplierInvoiceNo, TotalAmount, AppliedAmount From PurchaseReturn"))
            ' Each line is taken out at the product's average cost, so the return makes no profit here.
            Assert.Equal("1 1 1 1.7 1.7 Loose 1.7 0 B1|2 2 2 40 80 Loose 80 0 ", Rows(db, "Select RowID, ProductCode, Quantity, ReturnPrice, Amount, Type, Investment, Profit, BatchNo From PurchaseReturnDetail Order By RowID"))
            ' Panadol: 110 − 1 = 109 and 187 − 1.7 = 185.3. Bandage: 3 − 2 = 1 and 120 − 80 = 40.
            Assert.Equal("1 109 185.3|2 1 40", Rows(db, "Select Code, CurrentStockLoose, CurrentValue From ProductsManager"))
            ' Batch B1 drops to 109. Alpha's balance goes from -37 to -37 + 81.7 − 50 = -5.3.
            Assert.Equal("109 -5.3", Rows(db, "Select Stock, (Select Balance From Suppliers Where Code=1) From ExpiryManager"))
            ' 50 came back in cash; the 31.7 still owed by the supplier is a receivable.
            Assert.Equal("1 PettyCash 0 50|1 Receivables 0 31.7", Rows(db, "Select TransID, Account, DebitAmount, CreditAmount From Transactions"))
            ' The 50 received raises PettyCash to 5050.
            Assert.Equal("PettyCash 5050|Receivables 31.7", Rows(db, "Select * From Accounts Where AccountName In ('PettyCash', 'Receivables') Order By AccountName"))
        End Using
    End Sub

    <Fact>
    Public Sub PurchaseReturnRefusesMoreThanTheStockOrBatchHoldsAndBooksAnOverpaymentAsPayable()
        Using db As New TestDb
            AddFixtures(db)
            db.Exec("Update ProductsManager Set CurrentStockLoose=110, CurrentValue=187 Where Code=1")
            db.Exec("Update ProductsManager Set CurrentStockLoose=3, CurrentValue=120, LastPurchasePriceLoose=40 Where Code=2")
            ' B1 holds only 4 while the product holds 110, so a batch limit can be reached before
            ' the product limit.
            db.Exec("Insert Into ExpiryManager (ProductCode, BatchNo, Stock, ExpiryDate) Values (1, 'B1', 4, '2030-01-31 00:00:00')")
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem31.PerformClick()
                           Dim f = Child(Of PurchaseReturn)(main)
                           f.btnSave.PerformClick()
                           TypeAndLeave(f.txtProductCode, "1", f.txtQuantity)
                           f.txtQuantity.Text = "5"
                           ' 5 exceeds batch B1's 4 and is refused, even though Panadol has 110 in
                           ' stock.
                           f.btnAdd.PerformClick()
                           TypeAndLeave(f.txtProductCode, "2", f.txtQuantity)
                           f.txtQuantity.Text = "5"
                           ' 5 exceeds Bandage's stock of 3 and is refused; the 2 added next is
                           ' accepted.
                           f.btnAdd.PerformClick()
                           f.txtQuantity.Text = "2"
                           f.btnAdd.PerformClick()
                           f.btnSave.PerformClick()
                           f.cmbSuppliers.SelectedItem = "Beta Traders"
                           ' 100 received for 80 returned leaves 20 to pay back: Beta's balance is
                           ' -20 and Payables 20.
                           f.txtPaidAmount.Text = "100"
                           f.btnSave.PerformClick()
                           ' A second Save of the same return meets the duplicate check.
                           f.btnSave.PerformClick()
                           Assert.Equal({"Please add some Product Rows", "The selected quantity for [Panadol] with BatchNo [B1] exceeds its available stock.",
                                         "The selected quantity for [Bandage] exceeds its available stock.", "Please select some supplier.", "Purchase Returned.",
                                         "This Purchase Return already exists. Please press the Reset button to enter a new Purchase Return."}, Said(d))
                           CloseForms()
                       End Using
                   End Sub)
            ' 80 returned, 100 received: the 20 too much is owed back to the supplier.
            Assert.Equal("1 1 -20", Rows(db, "Select Count(*), (Select CurrentStockLoose From ProductsManager Where Code=2), (Select Balance From Suppliers Where Code=2) From PurchaseReturn"))
            Assert.Equal("PettyCash 0 100|Payables 0 20", Rows(db, "Select Account, DebitAmount, CreditAmount From Transactions"))
        End Using
    End Sub

    ''' <summary>
    ''' A single payment is spread over a supplier's open bills, oldest first.
    ''' </summary>
    <Fact>
    Public Sub SupplierPaymentSpreadsTheAmountOverTheOpenBillsOldestFirst()
        Using db As New TestDb
            AddFixtures(db)
            ' Bill 1 (oldest, due 37) and bill 3 (due 100) are open. Bill 2 is fully paid and not
            ' listed. The -137 balance equals 37 + 100.
            AddBill(db, 1, 1, Date.Now.AddDays(-2), 137, 100)
            AddBill(db, 3, 1, Date.Now.AddDays(-1), 100, 0)
            AddBill(db, 2, 1, Date.Now, 170, 170)
            db.Exec("Update Suppliers Set Balance=-137 Where Code=1")
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem34.PerformClick()
                           Dim p = Child(Of Payments)(main)
                           p.cmbSuppliers.SelectedItem = "Alpha Pharma"
                           ' A negative supplier balance is shown as a positive 137 labelled Net
                           ' Payables.
                           Assert.Equal({"137", "Net Payables", "1 37|3 100"}, {p.txtBalance.Text, p.lblNet.Text, Bills(p, "Due Amount")})
                           p.txtAmount.Text = "60"
                           ' Button1 spreads the amount: bill 1 takes its full 37 and bill 3 the
                           ' remaining 23. A full due is copied as "37", while a remainder is
                           ' formatted as "23.00".
                           p.Button1.PerformClick()
                           Assert.Equal("1 37|3 23.00", Bills(p, "Pay Now"))
                           ' A smaller amount applied again leaves the later bill blank.
                           p.txtAmount.Text = "30"
                           ' 30 is below bill 1's due, so all of it goes to bill 1 and bill 3's
                           ' earlier 23 is cleared.
                           p.Button1.PerformClick()
                           Assert.Equal("1 30.00|3 ", Bills(p, "Pay Now"))
                           p.txtAmount.Text = "60"
                           p.Button1.PerformClick()
                           p.txtRemarks.Text = "cheque 5"
                           ' Button4 saves one Payments row per bill, each carrying the balance
                           ' after it: -137 + 37 = -100, then -100 + 23 = -77.
                           p.Button4.PerformClick()
                           Assert.Equal({"Amount Paid."}, Said(d))
                           ' Only bill 3 stays open, with 100 − 23 = 77 due; the history shows the
                           ' two new payments.
                           Assert.Equal({"77", "3 77", "2"}, {p.txtBalance.Text, Bills(p, "Due Amount"), p.dgvHistory.Rows.Count.ToString()})
                           CloseForms()
                       End Using
                   End Sub)
            Assert.Equal("1 137|2 170|3 23", Rows(db, "Select POID, AppliedAmount From PurchaseBill Order By POID"))
            Assert.Equal("1 1 37 -100 cheque 5|1 3 23 -77 cheque 5", Rows(db, "Select SupplierCode, POID, PaymentAmount, SupplierBalance, Remarks From Payments"))
            Assert.Equal("1 PettyCash Payment 1 37|1 PettyCash Payment 3 23", Rows(db, "Select TransID, Account, Source, SourceNo, DebitAmount From Transactions"))
            ' 5000 − 60 = 4940.
            Assert.Equal("-77 4940", Rows(db, "Select Balance, (Select AccountValue From Accounts Where AccountName='PettyCash') From Suppliers Where Code=1"))
        End Using
    End Sub

    ''' <summary>The POID and the given column of each bill listed on the Supplier Payments screen.</summary>
    Private Shared Function Bills(p As Payments, column As String) As String
        ' Each grid row becomes "POID value" and rows are joined with "|". An empty cell leaves a
        ' trailing space, as in "3 ".
        Return String.Join("|", p.dgvBills.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("POID").Value & " " & r.Cells(column).Value))
    End Function

    ''' <summary>
    ''' Refusals on the Supplier Payments screen, and how a positive balance is shown.
    ''' </summary>
    <Fact>
    Public Sub SupplierPaymentRefusesAnAmountThatIsNoNumberTooLargeOrZeroAndShowsWhatTheSupplierOwes()
        Using db As New TestDb
            AddFixtures(db)
            AddBill(db, 1, 1, Date.Now.AddDays(-1), 137, 100)
            AddBill(db, 3, 1, Date.Now, 100, 0)
            db.Exec("Update Suppliers Set Balance=20 Where Code=2")
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem34.PerformClick()
                           Dim p = Child(Of Payments)(main)
                           p.cmbSuppliers.SelectedItem = "Beta Traders"
                           ' A positive balance of 20 shows as "20.00" labelled Net Receivables,
                           ' and Beta has no bills to list.
                           Assert.Equal({"20.00", "Net Receivables", ""}, {p.txtBalance.Text, p.lblNet.Text, Bills(p, "Due Amount")})
                           p.cmbSuppliers.SelectedItem = "Alpha Pharma"
                           p.txtAmount.Text = "abc"
                           ' A non-numeric amount is refused when it is spread.
                           p.Button1.PerformClick()
                           p.txtAmount.Text = "500"
                           ' 500 is above the total due, 37 + 100 = 137, which the message quotes.
                           p.Button1.PerformClick()
                           p.txtAmount.Text = "50"
                           ' A Pay Now of 40 typed by hand exceeds bill 1's due of 37 and is
                           ' refused at Save.
                           p.dgvBills.Rows(0).Cells("Pay Now").Value = "40"
                           p.Button4.PerformClick()
                           p.dgvBills.Rows(0).Cells("Pay Now").Value = ""
                           p.txtAmount.Text = "0"
                           ' With Pay Now cleared, an amount of 0 is refused.
                           p.Button4.PerformClick()
                           Assert.Equal({"Please enter amount in proper format", "A maximum of 137.00 amount can be paid now.",
                                         "Pay Now amount can't be greater than Due Amount", "Please enter Amount greater than Zero"}, Said(d))
                           CloseForms()
                       End Using
                   End Sub)
            ' Nothing was written: no payments, no transactions, and the applied amounts still sum
            ' to 100.
            Assert.Equal("0 0 100", Rows(db, "Select (Select Count(*) From Payments), (Select Count(*) From Transactions), (Select Sum(AppliedAmount) From PurchaseBill)"))
        End Using
    End Sub
End Class
