Imports System.Windows.Forms

''' <summary>The sales jobs (New Sale, Sale Return, the registers, Recovery, Find Item) run through the program's forms.</summary>
Public Class SalesTests

    ' Two products as the purchase screens leave them: Panadol (packs of 10x2, expiring, two batches, average cost 5 a tablet)
    ' and Bandage (single pieces, no batches, average cost 10).
    Private Shared Sub AddProducts(db As TestDb)
        ' Panadol's 140 tablets valued at 700 give the 5-a-tablet average cost that the tests
        ' expect as investment: 6 tablets cost 30 and a 20-tablet pack costs 100. Bandage's 50
        ' pieces at 500 give 10 a piece. A Panadol pack sells at 150 and a loose tablet at 8.
        db.Exec("Insert Into ProductsManager (Code, Name, Company, Category, PackQuantity, CurrentStockLoose, CurrentValue, LastSalePriceLoose, LastSalePricePack, Specification, Description, IsActive, Expires, Barcode) Values " &
                "(101, 'Panadol', 'GSK', 'General', '10x2', 140, 700, 8, 150, 'Tablet', 'A1', 1, 1, '11111111111'), " &
                "(102, 'Bandage', 'Local', 'General', '1x1', 50, 500, 20, 20, 'Dressing', 'B2', 1, 0, '12345678901')")
        ' The two batches hold 100 + 40 = 140 tablets, which matches Panadol's loose stock, so
        ' batch stock and product stock start in step. Both batches share one expiry date two
        ' years ahead.
        db.Exec("Insert Into ExpiryManager (ProductCode, BatchNo, Stock, ExpiryDate) Values (101, 'B1', 100, @p0), (101, 'B2', 40, @p0)", TestDb.Stamp(Date.Today.AddYears(2)))
    End Sub

    ''' <summary>A sale line with its type and batch, as NewSalePharma saves it.</summary>
    Private Shared Sub AddLine(db As TestDb, saleID As Long, rowID As Integer, code As Long, type As String, price As Double, quantity As Integer, investment As Double, batch As String)
        ' Amount and Profit are worked out here rather than passed in. For example, a pack at 150
        ' with an investment of 100 stores Amount 150 and Profit 50. Discount is always 0.
        db.Exec("Insert Into SalesDetail (SaleID, RowID, ProductCode, Type, RetailPrice, Quantity, Discount, Amount, Investment, Profit, BatchNo) Values (@p0, @p1, @p2, @p3, @p4, @p5, 0, @p6, @p7, @p8, @p9)",
                saleID, rowID, code, type, price, quantity, price * quantity, investment, price * quantity - investment, batch)
    End Sub

    ''' <summary>The rows of a query, their values joined by spaces.</summary>
    Private Shared Function Column(db As TestDb, sql As String) As String
        ' Each value is turned into its default text, so a null or empty column such as a blank
        ' BatchNo still takes its slot and leaves a trailing space. Values and rows share one
        ' separator, so the query's column and row order decides how the string reads.
        Return String.Join(" ", db.Fill(sql).Rows.Cast(Of DataRow)().Select(Function(r) String.Join(" ", r.ItemArray)))
    End Function

    ''' <summary>
    ''' Converts the scalar to Double whatever numeric type it comes back as, so money columns
    ''' compare against literal doubles whether they are stored as integers or reals.
    ''' </summary>
    Private Shared Function Num(db As TestDb, sql As String) As Double
        Return CDbl(db.Scalar(sql))
    End Function

    ''' <summary>The given columns of each row of a table, joined by spaces, rows by "|".</summary>
    Private Shared Function Row(ds As DataSet, table As String, ParamArray columns() As String) As String
        ' Columns are read by name, so if a DataSet table lacks a named column the indexer throws
        ' instead of giving an empty slot.
        Return String.Join("|", ds.Tables(table).Rows.Cast(Of DataRow)().Select(Function(r) String.Join(" ", columns.Select(Function(c) r(c)))))
    End Function

    ''' <summary>
    ''' Drives the sale form as a user would. The code is typed and focus moves to the quantity box,
    ''' then the batch is picked if one is given, then the quantity is typed and Add is clicked. A
    ''' batch of Nothing leaves whatever the form chose.
    ''' </summary>
    Private Shared Sub AddLine(f As NewSalePharma, code As String, quantity As String, Optional batch As String = Nothing)
        TypeAndLeave(f.txtProductCode, code, f.txtQuantity)
        If batch IsNot Nothing Then f.cmbBatchNo.SelectedItem = batch
        f.txtQuantity.Text = quantity
        f.btnAdd.PerformClick()
    End Sub

    ''' <summary>
    ''' The numbers run as follows. Panadol is 6 loose at 8, which is 48, less 10% gives 43.2.
    ''' Bandage is 3 at 20, which is 60. The subtotal is 103.2, the 5% bill discount is 5.16 and the
    ''' total is 98.04. Paying 50 leaves 48.04 unpaid.
    ''' </summary>
    <Fact>
    Public Sub NewSaleSavesTheLinesLowersStockAndBatchAndBooksTheUnpaidPart()
        Using db As New TestDb
            AddProducts(db)
            ' Ali Khan starts owing 10, so booking the 48.04 unpaid part brings his balance to
            ' 58.04.
            db.AddCustomer(1, "Ali Khan", 10)
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           ' BarButtonItem13 is the ribbon button these tests use to open New
                           ' Sale. The form is then fetched as a child of the main window.
                           main.BarButtonItem13.PerformClick()
                           Dim f = Child(Of NewSalePharma)(main)
                           f.cmbCustomers.SelectedItem = "Ali Khan"
                           ' Only the Panadol line takes this 10: its amount becomes 43.2 rather
                           ' than 48, while the Bandage line added after it keeps its full 60.
                           f.txtDiscount.Text = "10"
                           AddLine(f, "101", "5", "B2")
                           AddLine(f, "102", "3")
                           ' Editing the quantity cell after Add changes everything saved: the
                           ' line amount, the stock taken and the batch taken all follow 6, not
                           ' the 5 first added. So stock becomes 134 = 140 − 6 and batch B2
                           ' becomes 34 = 40 − 6.
                           f.dgvNewSale.Rows(0).Cells("Quantity").Value = "6"
                           f.txtDiscountPercentage.Text = "5"
                           f.txtPaidAmount.Text = "50"
                           Assert.Equal("98.04", f.txtTotalAmount.Text)
                           f.btnSave.PerformClick()
                           Assert.Empty(d.Seen)
                           ' Once the sale is saved as sale 1, the form clears its grid and moves
                           ' on to the next sale number.
                           Assert.Equal("2", f.txtSaleID.Text)
                           Assert.Equal(0, f.dgvNewSale.Rows.Count)
                           CloseForms()
                       End Using
                   End Sub)
            Dim sale = db.Fill("Select SubTotal, Discount, TotalAmount, PaidAmount, CustomerCode From Sales Where SaleID=1").Rows(0)
            Assert.Equal({103.2, 5.16, 98.04, 50.0}, {CDbl(sale(0)), CDbl(sale(1)), CDbl(sale(2)), CDbl(sale(3))}.Select(Function(v) Math.Round(v, 2)))
            Assert.Equal("1", sale("CustomerCode"))
            ' Investment is the loose quantity times the average cost: 6 × 5 = 30 for Panadol and
            ' 3 × 10 = 30 for Bandage. The Bandage line has no batch, which is why the string ends
            ' in a space.
            Assert.Equal("101 6 43.2 30 B2 102 3 60 30 ", Column(db, "Select ProductCode, Quantity, Amount, Investment, BatchNo From SalesDetail Where SaleID=1 Order By RowID"))
            Assert.Equal("134 47", Column(db, "Select CurrentStockLoose From ProductsManager Order By Code"))
            Assert.Equal(34L, db.Scalar("Select Stock From ExpiryManager Where ProductCode=101 And BatchNo='B2'"))
            Assert.Equal(58.04, Num(db, "Select Balance From Customers Where Code=1"), 2)
            ' Only the 50 received reaches PettyCash. Receivables takes the 48.04 left over, and
            ' the 50 is also logged in Recovery against this sale.
            Assert.Equal(50.0, Num(db, "Select AccountValue From Accounts Where AccountName='PettyCash'"), 2)
            Assert.Equal(48.04, Num(db, "Select AccountValue From Accounts Where AccountName='Receivables'"), 2)
            Assert.Equal(50.0, Num(db, "Select RecoveryAmount From Recovery Where SaleID=1 And CustomerCode=1"), 2)
        End Using
    End Sub

    <Fact>
    Public Sub NewSaleRefusesWhatItsChecksFind()
        Using db As New TestDb
            AddProducts(db)
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem13.PerformClick()
                           Dim f = Child(Of NewSalePharma)(main)
                           f.btnSave.PerformClick()
                           AddLine(f, "102", "51")
                           AddLine(f, "101", "41", "B2")
                           ' Only the code is entered here, so the quantity the lookup leaves
                           ' stands. The Add after it is refused for the discount, and the next
                           ' Add, with the discount reset to 0, puts the Bandage line in.
                           TypeAndLeave(f.txtProductCode, "102", f.txtQuantity)
                           f.txtDiscount.Text = "120"
                           f.btnAdd.PerformClick()
                           Assert.Equal({"Melderex: Please add some Product Rows",
                                         "Melderex: The selected quantity for [Bandage] exceeds its available stock.",
                                         "Melderex: The selected quantity for [Panadol] with BatchNo [B2] exceeds its available stock.",
                                         "Melderex: Please enter discount between 0 and 100"}, d.Seen)
                           d.Seen.Clear()
                           f.txtDiscount.Text = "0"
                           f.btnAdd.PerformClick()
                           ' No customer is picked, so this counts as a cash sale, and 10 paid is
                           ' below the line's total, which the form refuses.
                           f.txtPaidAmount.Text = "10"
                           f.btnSave.PerformClick()
                           Assert.Equal({"Melderex: For Cash Sale, Cash Received can not be less than the total amount"}, d.Seen)
                           CloseForms()
                       End Using
                   End Sub)
            ' None of the refused actions writes a sale or moves stock.
            Assert.Equal(0L, db.Scalar("Select Count(*) From Sales"))
            Assert.Equal(50L, db.Scalar("Select CurrentStockLoose From ProductsManager Where Code=102"))
        End Using
    End Sub

    ''' <summary>
    ''' In Pack mode one Panadol pack is 20 tablets at 150. Adding the same product a second time,
    ''' this time without naming a batch, adds to the existing row, giving one row of 2 packs worth
    ''' 300.
    ''' </summary>
    <Fact>
    Public Sub PackLinesCountInLooseUnitsAndCashAboveTheTotalIsChange()
        Using db As New TestDb
            AddProducts(db)
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem13.PerformClick()
                           Dim f = Child(Of NewSalePharma)(main)
                           f.cmbType.SelectedItem = "Pack"
                           AddLine(f, "101", "1", "B1")
                           AddLine(f, "101", "1")
                           Assert.Equal(1, f.dgvNewSale.Rows.Count)
                           Assert.Equal(300.0, CDbl(f.dgvNewSale.Rows(0).Cells("LineTotal").Value))
                           ' 8 packs are 160 tablets, more than the 140 in stock: Save keeps the sale open.
                           f.dgvNewSale.Rows(0).Cells("Quantity").Value = "8"
                           f.txtPaidAmount.Text = "1200"
                           f.btnSave.PerformClick()
                           Assert.Equal(1, f.dgvNewSale.Rows.Count)
                           ' Two packs are 40 tablets, which is within stock. Paying 500 against
                           ' 300 leaves 200 as change.
                           f.dgvNewSale.Rows(0).Cells("Quantity").Value = "2"
                           f.txtPaidAmount.Text = "500"
                           Assert.Equal("200.00", f.txtBalance.Text)
                           f.btnSave.PerformClick()
                           CloseForms()
                       End Using
                   End Sub)
            ' Stock falls to 140 − 40 = 100 tablets, and batch B1, chosen on the first Add, falls
            ' to 100 − 40 = 60. The investment is 40 tablets × 5 = 200.
            Assert.Equal(100L, db.Scalar("Select CurrentStockLoose From ProductsManager Where Code=101"))
            Assert.Equal(60L, db.Scalar("Select Stock From ExpiryManager Where ProductCode=101 And BatchNo='B1'"))
            Assert.Equal("Pack 2 200", Column(db, "Select Type, Quantity, Investment From SalesDetail"))
            ' Only the total is booked as paid. The 200 of change reaches neither PettyCash nor
            ' Receivables.
            Assert.Equal(300.0, Num(db, "Select PaidAmount From Sales Where SaleID=1"))
            Assert.Equal(300.0, Num(db, "Select AccountValue From Accounts Where AccountName='PettyCash'"))
            Assert.Equal(0.0, Num(db, "Select AccountValue From Accounts Where AccountName='Receivables'"))
        End Using
    End Sub

    <Fact>
    Public Sub PreviewAndSaveAndPrintPrintTheInvoiceWithTheBusinessHeader()
        Using db As New TestDb
            AddProducts(db)
            ' The business title and licence number are stored in Options and end up in the
            ' invoice's Options table.
            db.Exec("Update Options Set Value=@p0 Where Name='BusinessTitle'", "City Pharmacy")
            db.Exec("Update Options Set Value=@p0 Where Name='LicenseNo'", "L-42")
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem13.PerformClick()
                           Dim f = Child(Of NewSalePharma)(main)
                           ' Preview with an empty grid is refused with the same message that Save
                           ' gives, and it is the first dialog collected.
                           f.btnPreview.PerformClick()
                           AddLine(f, "101", "2", "B1")
                           AddLine(f, "102", "1")
                           f.txtPaidAmount.Text = "40"
                           f.btnPreview.PerformClick()
                           ' The preview window is found by its caption among the open forms.
                           ' Single fails the test if there is no such window or more than one.
                           Dim preview = Application.OpenForms.Cast(Of Form)().Single(Function(x) x.Text = "Print Preview")
                           ' The report's data source is a DataSet with Options, Products and
                           ' Totals tables, read directly from the report object.
                           Dim invoice = CType(CType(PreviewReport(), XtraReportSalesInvoice).DataSource, DataSet)
                           Assert.Equal("City Pharmacy L-42", Row(invoice, "Options", "BusinessTitle", "LicenseNo"))
                           Assert.Equal("Panadol 2 16|Bandage 1 20", Row(invoice, "Products", "Name", "Quantity", "LineTotal"))
                           ' The sale number 1 already appears in the preview before anything is
                           ' saved. The totals are 16 + 20 = 36, with 40 paid and 4 back.
                           Assert.Equal("1 36 40 4", Row(invoice, "Totals", "SaleID", "TotalAmount", "PaidAmount", "Balance"))
                           preview.Close()
                           ' Print and Save saves the sale even though printing fails because no
                           ' printer is installed. The saved total is checked once the UI has
                           ' closed.
                           f.btnPrintnSave.PerformClick()
                           Assert.Equal({"Melderex: Please add some Product Rows", "Print: No printers are installed."}, d.Seen)
                           CloseForms()
                       End Using
                   End Sub)
            Assert.Equal(36.0, Num(db, "Select TotalAmount From Sales Where SaleID=1"))
        End Using
    End Sub
    ' Ali Khan's sale 1 after New Sale saved it: a pack of Panadol from batch B2 at 150 and two Bandages at 20, 190 in all.
    Private Shared Sub AddCreditSale(db As TestDb, paid As Double)
        ' The tables are written directly, the way a saved sale would leave them. The pack is 20
        ' tablets costing 100 and the two Bandages cost 20, so stock drops to 120 and 48 and the
        ' values drop to 600 and 480.
        AddProducts(db)
        ' The balance is the unpaid part of 190. So AddCreditSale(db, 100) leaves 90 owed and
        ' AddCreditSale(db, 0) leaves 190.
        db.AddCustomer(1, "Ali Khan", 190 - paid)
        db.AddSale(1, Date.Now.AddDays(-1), 190, paid, "1")
        AddLine(db, 1, 1, 101, "Pack", 150, 1, 100, "B2")
        AddLine(db, 1, 2, 102, "Loose", 20, 2, 20, "")
        db.Exec("Update ProductsManager Set CurrentStockLoose=CurrentStockLoose-20, CurrentValue=CurrentValue-100 Where Code=101")
        db.Exec("Update ProductsManager Set CurrentStockLoose=CurrentStockLoose-2, CurrentValue=CurrentValue-20 Where Code=102")
        ' Batch B2 gives up the pack's 20 tablets and drops from 40 to 20.
        db.Exec("Update ExpiryManager Set Stock=20 Where BatchNo='B2'")
        ' PettyCash and Receivables split the 190 by the amount paid.
        db.Exec("Update Accounts Set AccountValue=@p0 Where AccountName='PettyCash'", paid)
        db.Exec("Update Accounts Set AccountValue=@p0 Where AccountName='Receivables'", 190 - paid)
    End Sub

    ''' <summary>Opens the Sales Returns Register from the ribbon and double-clicks the first open (or closed) invoice.</summary>
    Private Shared Function OpenReturn(main As MDIMain, Optional closed As Boolean = False) As NewSalePharma
        ' BarButtonItem48 opens the register used for returns. Opening an invoice from it yields a
        ' New Sale form whose caption reads "Sale Return".
        main.BarButtonItem48.PerformClick()
        Dim register = Child(Of SalesRegister)(main)
        ' The closed tab is selected first, before its list is used.
        If closed Then register.TabControl1.SelectedTab = register.tpClosedBills
        Dim list = If(closed, register.lvClosedBills, register.lvOpenBill)
        list.Items(0).Selected = True
        ' The double-click is raised through the control's protected handler. Pending messages are
        ' then pumped so that the form it opens exists before Child looks for it.
        Raise(list, "OnDoubleClick", EventArgs.Empty)
        Pump()
        Return Child(Of NewSalePharma)(main)
    End Function

    <Fact>
    Public Sub SaleReturnFromTheRegisterBringsTheStockBackAndRefundsWhatWasPaidOverTheDue()
        Using db As New TestDb
            AddCreditSale(db, 100)
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           Dim f = OpenReturn(main)
                           Assert.Equal("Sale Return", f.Text)
                           f.dgvNewSale.Rows(1).Cells("Quantity").Value = "1"
                           Assert.Equal("170", f.txtTotalAmount.Text)
                           Assert.Equal("80", f.txtPaidAmount.Text)
                           f.btnSaleReturn.PerformClick()
                           Assert.Equal({"Melderex: Sale Returned."}, d.Seen)
                           CloseForms()
                       End Using
                   End Sub)
            ' Stock returns to 120 + 20 tablets and 48 + 1 pieces, and batch B2 regains the pack's
            ' 20.
            Assert.Equal("140 49", Column(db, "Select CurrentStockLoose From ProductsManager Order By Code"))
            Assert.Equal(40L, db.Scalar("Select Stock From ExpiryManager Where BatchNo='B2'"))
            Assert.Equal("1 1", Column(db, "Select Quantity From SaleReturnDetail Order By RowID"))
            ' The sale keeps only the one Bandage still sold, so its total and paid amount are
            ' both 20 and nothing is owed. PettyCash becomes 100 − 80 = 20 and Receivables goes
            ' from 90 to 0.
            Assert.Equal("20 20", Column(db, "Select TotalAmount, PaidAmount From Sales"))
            Assert.Equal(0.0, Num(db, "Select Balance From Customers"))
            Assert.Equal("20 0", Column(db, "Select AccountValue From Accounts Where AccountName In ('PettyCash', 'Receivables') Order By AccountName"))
        End Using
    End Sub

    <Fact>
    Public Sub SaleReturnOnlyLowersTheBalanceWhileMoreIsDueAndRefusesMoreThanWasSold()
        Using db As New TestDb
            AddCreditSale(db, 0)
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           Dim f = OpenReturn(main)
                           f.dgvNewSale.Rows(0).Cells("Quantity").Value = "2"
                           f.btnSaleReturn.PerformClick()
                           Assert.Equal({"Melderex: Please enter quantities less than sold"}, d.Seen)
                           f.dgvNewSale.Rows(0).Cells("Quantity").Value = "1"
                           f.dgvNewSale.Rows.RemoveAt(1)
                           ' With more due than is returned, the form has the balance option
                           ' checked. The box shows 190 − 150 = 40, which is the balance that
                           ' remains.
                           Assert.True(f.rdUpdateBalance.Checked)
                           Assert.Equal("40", f.txtPaidAmount.Text)
                           f.btnSaleReturn.PerformClick()
                           Assert.Equal("Melderex: Sale Returned.", d.Seen.Last())
                           CloseForms()
                       End Using
                   End Sub)
            ' The sale total drops to 40 with nothing paid, and Receivables matches the 40 still
            ' owed. PettyCash stays at 0, and the pack's 20 tablets are back, so stock goes from
            ' 120 to 140.
            Assert.Equal("40 0", Column(db, "Select TotalAmount, PaidAmount From Sales"))
            Assert.Equal(40.0, Num(db, "Select Balance From Customers"))
            Assert.Equal(140L, db.Scalar("Select CurrentStockLoose From ProductsManager Where Code=101"))
            Assert.Equal("0 40", Column(db, "Select AccountValue From Accounts Where AccountName In ('PettyCash', 'Receivables') Order By AccountName"))
        End Using
    End Sub

    <Fact>
    Public Sub AFullRefundNeedsTheCashInTheAccountAndTakesTheSaleOutOfSales()
        Using db As New TestDb
            AddProducts(db)
            ' This sale's two Bandages were never taken off stock, so returning them takes stock
            ' from 50 to 52.
            db.AddSale(1, Date.Now, 40, 40)
            AddLine(db, 1, 1, 102, "Loose", 20, 2, 20, "")
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           ' A fully paid sale is listed among the closed bills, which is why the
                           ' closed tab is opened.
                           Dim f = OpenReturn(main, True)
                           f.btnSaleReturn.PerformClick()
                           ' The full return needs 40 in PettyCash. Until the account is set to 40
                           ' the return is refused and stock is left untouched.
                           Assert.Equal({"Melderex: Please add sufficient balance to PettyCash"}, d.Seen)
                           Assert.Equal(50L, db.Scalar("Select CurrentStockLoose From ProductsManager Where Code=102"))
                           db.Exec("Update Accounts Set AccountValue=40 Where AccountName='PettyCash'")
                           f.btnSaleReturn.PerformClick()
                           Assert.Equal("Melderex: Sale Returned.", d.Seen.Last())
                           ' The next sale number is still 2 even after sale 1 has been removed
                           ' from Sales.
                           main.BarButtonItem13.PerformClick()
                           Assert.Equal("2", Child(Of NewSalePharma)(main).txtSaleID.Text)
                           CloseForms()
                       End Using
                   End Sub)
            ' A full return deletes the sale and its lines rather than zeroing them, and the 40
            ' refund empties PettyCash.
            Assert.Equal(0L, db.Scalar("Select Count(*) From Sales"))
            Assert.Equal(0L, db.Scalar("Select Count(*) From SalesDetail"))
            Assert.Equal(52L, db.Scalar("Select CurrentStockLoose From ProductsManager Where Code=102"))
            Assert.Equal(0.0, Num(db, "Select AccountValue From Accounts Where AccountName='PettyCash'"))
        End Using
    End Sub

    <Fact>
    Public Sub SalesRegisterShowsByDateCustomerAndNumberAndExportsTheSales()
        ' A unique temp path keeps repeated runs from sharing a file. The Finally below deletes it
        ' even when an assertion fails.
        Dim file = Path.Combine(Path.GetTempPath(), "melderex-sales-" & Guid.NewGuid().ToString("N") & ".xls")
        Using db As New TestDb
            AddProducts(db)
            db.AddCustomer(1, "Ali Khan", 90)
            db.AddCustomer(2, "Sara Bibi")
            ' Sale 1 has 90 due and is open, sale 2 is paid in full, and sale 3 lies 40 days back.
            db.AddSale(1, Date.Today.AddDays(-3), 190, 100, "1")
            Dim sold = Date.Now.AddMinutes(-2)
            db.AddSale(2, sold, 40, 40, "2")
            db.AddSale(3, Date.Today.AddDays(-40), 60, 60, "1")
            ' Paid half a unit short: still closed.
            db.AddSale(4, Date.Now.AddMinutes(-1), 20, 19.5)
            AddLine(db, 1, 1, 101, "Loose", 8, 1, 5, "B1")
            ' Sale 1 carries two lines and every other sale carries one Bandage line, which is why
            ' sale 1 appears twice in the export.
            For Each id In {1, 2, 3, 4}
                AddLine(db, id, 2, 102, "Loose", 20, 1, 10, "")
            Next
            ' Sale 2 has a return of 10, of which 4 has been refunded.
            db.Exec("Insert Into SaleReturn (SaleID, SubTotal, Discount, TotalAmount, PaidAmount, SaleDate, CustomerCode) Values (2, 10, 0, 10, 4, @p0, '2')", TestDb.Stamp(Date.Now))
            Ui.Run(Sub()
                       ' Dialogs is given a filler so that the save dialog receives the temp path.
                       Using d As New Dialogs(Function(f) FillFileDialog(f, file))
                           Dim main = OpenMain()
                           main.BarButtonItem30.PerformClick()
                           Dim r = Child(Of SalesRegister)(main)
                           ' The default view leaves out sale 3, which is 40 days old. Closed
                           ' bills are listed oldest first, so sale 2 comes before sale 4.
                           Assert.Equal({"1", "2 4", "2"}, {Ids(r.lvOpenBill), Ids(r.lvClosedBills), Ids(r.lvSaleReturns)})
                           ' The first closed item's text is the sale time, formatted as
                           ' dd-MMM-yyyy HH:mm:ss in the invariant culture.
                           Assert.Equal(sold.ToString("dd-MMM-yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture), r.lvClosedBills.Items(0).Text)
                           ' The due total is 190 − 100 = 90, all from sale 1.
                           Assert.Equal("90.00", r.txtSRDueAmount.Text)
                           ' The Sale Returns tab's own totals: returned 10, 6 of it not yet refunded.
                           Assert.Equal({"10.00", "6.00"}, {r.TextBox1.Text, r.TextBox2.Text})
                           ' With All unchecked, Show needs a customer, so it is refused until one
                           ' is chosen.
                           r.chkAll.Checked = False
                           r.btnShow.PerformClick()
                           r.cmbCustomer.SelectedItem = "Ali Khan"
                           ' Going back 60 days, Ali Khan's closed bills now reach sale 3, which
                           ' is 40 days old.
                           r.dtpFromDate.Value = Date.Today.AddDays(-60)
                           r.btnShow.PerformClick()
                           Assert.Equal({"1", "3"}, {Ids(r.lvOpenBill), Ids(r.lvClosedBills)})
                           ' A number in txtNo narrows the lists to that sale, even though sale 4
                           ' has no customer and Ali Khan is still selected.
                           r.txtNo.Text = "4"
                           r.btnShow.PerformClick()
                           Assert.Equal({"", "4"}, {Ids(r.lvOpenBill), Ids(r.lvClosedBills)})
                           ' Button1 exports the sales. The dialogs seen are the earlier refusal,
                           ' the save dialog by its caption, and the done message.
                           r.Button1.PerformClick()
                           Assert.Equal({"Melderex: Please select some customer", "Where do you want to save the Report?: ", "Melderex: Export Done!"}, d.Seen)
                           CloseForms()
                       End Using
                   End Sub)
        End Using
        Try
            Using stream = IO.File.OpenRead(file)
                ' The file is read as a legacy .xls workbook with a sheet named Data. Its first
                ' header cell is SaleID and its last is Name.
                Dim sheet = New NPOI.HSSF.UserModel.HSSFWorkbook(stream).GetSheet("Data")
                Dim header = sheet.GetRow(0).Cells.Select(Function(c) c.StringCellValue).ToList()
                Assert.Equal({"SaleID", "Name"}, {header(0), header.Last()})
                ' The export has one row per sale line: sale 1's two lines, then sales 2 and 3.
                ' Sale 4, which has no customer, is not among them.
                Assert.Equal("1 1 2 3", String.Join(" ", Enumerable.Range(1, sheet.LastRowNum).Select(Function(i) sheet.GetRow(i).GetCell(0).NumericCellValue)))
            End Using
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub ReceivePaymentAndPayRefundBookTheAmountTheyAreGiven()
        Using db As New TestDb
            db.AddCustomer(1, "Ali Khan", 90)
            db.AddCustomer(2, "Sara Bibi", -30)
            db.AddSale(1, Date.Today, 190, 100, "1")
            db.AddSale(2, Date.Today, 100, 130, "2")
            db.Exec("Update Accounts Set AccountValue=200 Where AccountName In ('PettyCash', 'BankCash')")
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem30.PerformClick()
                           Dim r = Child(Of SalesRegister)(main)
                           ' The designer hides the payment box and button, and Load takes the Returns & Credits tab
                           ' out: they are put back here as the code that uses them expects.
                           r.txtReceivePayment.Visible = True
                           r.btnReceivePayment.Visible = True
                           r.lvOpenBill.Items(0).Selected = True
                           r.txtReceivePayment.Text = "100"
                           ' The first receipt of 100 exceeds the 90 due and is refused. The 50
                           ' that follows is accepted, so the paid amount becomes 150 and Ali's
                           ' balance 40.
                           r.btnReceivePayment.PerformClick()
                           r.txtReceivePayment.Text = "50"
                           r.btnReceivePayment.PerformClick()
                           r.TabControl1.TabPages.Add(r.tpReturns)
                           r.TabControl1.SelectedTab = r.tpReturns
                           r.lvReturns.Items(0).Selected = True
                           ' The refund is paid out of BankCash. A refund of 20 differs from the
                           ' 30 credit and is refused, so the refund has to match the whole
                           ' credit.
                           r.cmbAccountsDebit.SelectedItem = "BankCash"
                           r.txtPayRefund.Text = "20"
                           r.btnPayRefund.PerformClick()
                           r.txtPayRefund.Text = "30"
                           r.btnPayRefund.PerformClick()
                           Assert.Equal({"Melderex: Received amount should be less than or equal to due amount", "Melderex: Amount Received.",
                                         "Melderex: Refund amount should be equal to credit amount", "Melderex: Amount Refunded."}, d.Seen)
                           CloseForms()
                       End Using
                   End Sub)
            ' Sale 2's paid amount falls from 130 to 100 once the 30 has been refunded.
            Assert.Equal("150 100", Column(db, "Select PaidAmount From Sales Order By SaleID"))
            Assert.Equal("40 0", Column(db, "Select Balance From Customers Order By Code"))
            ' Descending order puts PettyCash (200 + 50) before BankCash (200 − 30).
            Assert.Equal("250 170", Column(db, "Select AccountValue From Accounts Where AccountName In ('PettyCash', 'BankCash') Order By AccountName Desc"))
            ' The receipt is logged as a credit of 50 on PettyCash and the refund as a debit of 30
            ' on BankCash, each with its source invoice number.
            Assert.Equal("PettyCash Invoice Receipt 1 0 50 BankCash Invoice Refund 2 30 0", Column(db, "Select Account, Source, SourceNo, DebitAmount, CreditAmount From Transactions Order By TransID"))
        End Using
    End Sub

    ' Sara Bibi owes 48 on two invoices, the older one first; the shop owes Ali Khan 25.50.
    Private Shared Sub AddDues(db As TestDb)
        ' Sale 3 owes 40 and sale 4 owes 8, 48 in all, which matches Sara's balance. The hours put
        ' sale 3 first.
        db.AddCustomer(1, "Ali Khan", -25.5)
        db.AddCustomer(2, "Sara Bibi", 48)
        db.AddSale(3, Date.Now.AddHours(-2), 40, 0, "2")
        db.AddSale(4, Date.Now.AddHours(-1), 8, 0, "2")
    End Sub

    <Fact>
    Public Sub RecoverySpreadsTheAmountOverTheOldestInvoicesAndSavesIt()
        Using db As New TestDb
            AddDues(db)
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           ' BarButtonItem33 opens Recovery.
                           main.BarButtonItem33.PerformClick()
                           Dim f = Child(Of Recovery)(main)
                           f.cmbCustomers.SelectedItem = "Sara Bibi"
                           Assert.Equal("48.00", f.txtBalance.Text)
                           f.txtAmount.Text = "45"
                           f.Button1.PerformClick()
                           ' A fully covered invoice shows its due as it is (40), while a partial
                           ' amount is formatted with two decimals (5.00).
                           Assert.Equal("40 5.00", String.Join(" ", f.dgvOrders.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("Recovered Amount").Value)))
                           ' A smaller amount applied again leaves the later invoice blank.
                           f.txtAmount.Text = "30"
                           f.Button1.PerformClick()
                           ' Button1 works out the spread afresh each time. With 30, all of it
                           ' stays on sale 3, and sale 4's cell is cleared rather than keeping the
                           ' earlier 5.
                           Assert.Equal("30.00 ", String.Join(" ", f.dgvOrders.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("Recovered Amount").Value)))
                           f.txtAmount.Text = "45"
                           f.Button1.PerformClick()
                           f.txtRemarks.Text = "cash at shop"
                           ' Button4 saves the spread: 48 − 45 leaves 3, and only sale 4, which
                           ' still owes, stays in the grid.
                           f.Button4.PerformClick()
                           Assert.Equal({"Melderex: Amount Recovered."}, d.Seen)
                           Assert.Equal("3.00", f.txtBalance.Text)
                           Assert.Equal(1, f.dgvOrders.Rows.Count)
                           CloseForms()
                       End Using
                   End Sub)
            Assert.Equal("40 5", Column(db, "Select PaidAmount From Sales Order By SaleID"))
            Assert.Equal(3.0, Num(db, "Select Balance From Customers Where Code=2"))
            ' Each Recovery row records the balance after it: 48 − 40 = 8 after sale 3 and 8 − 5 =
            ' 3 after sale 4, both with the remarks.
            Assert.Equal("3 40 8 cash at shop 4 5 3 cash at shop", Column(db, "Select SaleID, RecoveryAmount, CustomerBalance, Remarks From Recovery Order By SaleID"))
            ' All 45 reaches PettyCash, and both Recovery rows share one transaction number.
            Assert.Equal(45.0, Num(db, "Select AccountValue From Accounts Where AccountName='PettyCash'"))
            Assert.Equal(1L, db.Scalar("Select Count(Distinct TransID) From Transactions"))
        End Using
    End Sub

    <Fact>
    Public Sub RecoveryRefusesAmountsItCannotApplyAndShowsACreditAsPayable()
        Using db As New TestDb
            AddDues(db)
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem33.PerformClick()
                           Dim f = Child(Of Recovery)(main)
                           f.cmbCustomers.SelectedItem = "Ali Khan"
                           ' A negative balance of −25.5 is shown as a positive amount under Net
                           ' Payables.
                           Assert.Equal({"25.5", "Net Payables"}, {f.txtBalance.Text, f.lblNet.Text})
                           f.cmbCustomers.SelectedItem = "Sara Bibi"
                           f.txtAmount.Text = "ten"
                           ' Text that is not a number is refused. The 50 that follows exceeds the
                           ' 48 due, and the message states the maximum.
                           f.Button1.PerformClick()
                           f.txtAmount.Text = "50"
                           f.Button1.PerformClick()
                           f.txtAmount.Text = "10"
                           ' A cell edited by hand is checked against its invoice's due on save: 9
                           ' on sale 4, which owes 8, is refused.
                           f.dgvOrders.Rows(1).Cells("Recovered Amount").Value = "9"
                           f.Button4.PerformClick()
                           f.dgvOrders.Rows(1).Cells("Recovered Amount").Value = ""
                           ' With the cell cleared, an amount of zero is refused. None of the four
                           ' attempts writes a Recovery row or changes the balance.
                           f.txtAmount.Text = "0"
                           f.Button4.PerformClick()
                           Assert.Equal({"Melderex: Please enter amount in proper format", "Melderex: A maximum of 48.00 amount can be recovered.",
                                         "Melderex: Recovered Amount can't be greater than Due Amount", "Melderex: Please enter Amount greater than Zero"}, d.Seen)
                           CloseForms()
                       End Using
                   End Sub)
            Assert.Equal(0L, db.Scalar("Select Count(*) From Recovery"))
            Assert.Equal(48.0, Num(db, "Select Balance From Customers Where Code=2"))
        End Using
    End Sub
    ''' <summary>
    ''' Reads one sub-item column of the result list as space-separated text. Column 0 holds the
    ''' code.
    ''' </summary>
    Private Shared Function Listed(f As FindItem, Optional column As Integer = 0) As String
        Return String.Join(" ", f.lvRecords.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(column).Text))
    End Function

    <Fact>
    Public Sub FindItemSearchesByEachFieldAndSelectHandsTheItemBack()
        Using db As New TestDb
            AddProducts(db)
            ' Panadol gets 150 in stock and Bandage −5, so the pack column can be checked on a
            ' fraction and on a negative value.
            db.Exec("Update ProductsManager Set CurrentStockLoose = Case Code When 101 Then 150 Else -5 End")
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem35.PerformClick()
                           Dim f = Child(Of FindItem)(main)
                           Assert.Equal("Bandage Panadol", Listed(f, 1))
                           ' Items are listed by name. Column 5 shows stock in packs: 150 / 20 =
                           ' 7.5 for Panadol, while Bandage's negative stock shows as 0.
                           Assert.Equal("0 7.5", Listed(f, 5))
                           f.rbCode.Checked = True
                           ' A code search for "10" matches both 101 and 102. "Dress" matches
                           ' Bandage's Dressing specification, and "1111" finds Panadol by the
                           ' start of its barcode.
                           TypeInto(f.txtSearch, "10")
                           Assert.Equal("101 102", Listed(f))
                           f.rdFormulation.Checked = True
                           TypeInto(f.txtSearch, "Dress")
                           Assert.Equal("102", Listed(f))
                           f.rdBarcode.Checked = True
                           TypeInto(f.txtSearch, "1111")
                           Assert.Equal("101", Listed(f))
                           f.rbName.Checked = True
                           ' With batches shown, Panadol appears once per batch and column 5 gives
                           ' each batch's stock in packs: 100 / 20 = 5 and 40 / 20 = 2. These come
                           ' from the batch rows, not from the product's 150.
                           f.chkBatchNo.Checked = True
                           TypeInto(f.txtSearch, "Pan")
                           Assert.Equal({"101 101", "B1 B2", "5 2"}, {Listed(f), Listed(f, 6), Listed(f, 5)})
                           TypeInto(f.txtSearch, "zzz")
                           ' Select with nothing listed leaves the form open and shows no dialog.
                           f.btnSelect.PerformClick()
                           Assert.False(f.IsDisposed)
                           TypeInto(f.txtSearch, "Pan")
                           ' Selecting the second row, batch B2, hands back the code and name
                           ' through shared values and closes the form.
                           f.lvRecords.Items(1).Selected = True
                           f.btnSelect.PerformClick()
                           Assert.Equal({"101", "Panadol"}, {SelectedFindItemCode, SelectedFindItemName})
                           Assert.True(f.IsDisposed)
                           Assert.Empty(d.Seen)
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub NewSaleTakesTheItemPickedInFindItemFromTheButtonAndFromCtrlF()
        Using db As New TestDb
            AddProducts(db)
            Ui.Run(Sub()
                       Dim pick As String = "Band"
                       ' Only FindItem windows are answered. The handler types pick and selects
                       ' the first row, or cancels when pick is Nothing.
                       Using d As New Dialogs(Function(form)
                                                  Dim find = TryCast(form, FindItem)
                                                  If find Is Nothing Then Return False
                                                  If pick Is Nothing Then find.btnCancel.PerformClick() : Return True
                                                  TypeInto(find.txtSearch, pick)
                                                  find.lvRecords.Items(0).Selected = True
                                                  find.btnSelect.PerformClick()
                                                  Return True
                                              End Function)
                           Dim main = OpenMain()
                           main.BarButtonItem13.PerformClick()
                           Dim f = Child(Of NewSalePharma)(main)
                           ' Button1 opens Find Item, and the picked Bandage fills in the code,
                           ' name, retail price of 20.00 and a quantity of 1.
                           f.Button1.PerformClick()
                           Assert.Equal({"102", "Bandage", "20.00", "1"}, {f.txtProductCode.Text, f.cmbProducts.Text, f.txtRetailPrice.Text, f.txtQuantity.Text})
                           pick = "Pan"
                           ' Ctrl+F on the code box opens the same search. For Panadol, the batch
                           ' of the first listed row, B1, is selected.
                           Raise(f.txtProductCode, "OnKeyUp", New KeyEventArgs(Keys.Control Or Keys.F))
                           Assert.Equal({"101", "Panadol", "B1"}, {f.txtProductCode.Text, f.cmbProducts.Text, CStr(f.cmbBatchNo.SelectedItem)})
                           pick = Nothing
                           ' Cancelling from Ctrl+F on the product list leaves the earlier Panadol
                           ' in place. Each of the three searches shows up as a Find Item dialog.
                           Raise(f.cmbProducts, "OnKeyUp", New KeyEventArgs(Keys.Control Or Keys.F))
                           Assert.Equal("101", f.txtProductCode.Text)
                           Assert.Equal({"Find Item: ", "Find Item: ", "Find Item: "}, d.Seen)
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub GeneralStoreSellsByScannedBarcodeAndFindItemReadsPastTheBarcodeColumn()
        Using db As New TestDb
            AddProducts(db)
            ' In General Store mode lines are added by barcode, with Enter after each code
            ' submitting it.
            db.Exec("Update Options Set Value='General Store' Where Name='BusinessCategory'")
            Ui.Run(Sub()
                       Using d As New Dialogs(PickInFindItem("Pan"))
                           Dim main = OpenMain()
                           main.BarButtonItem13.PerformClick()
                           Dim f = Child(Of NewSalePharma)(main)
                           For Each code In {"999", "12345678901", "12345678901"}
                               f.txtBarcode.Text = code
                               Raise(f.txtBarcode, "OnKeyUp", New KeyEventArgs(Keys.Enter))
                           Next
                           ' The unknown code 999 opens a "Barcode not found..." window. Scanning
                           ' Bandage twice gives one row with quantity 2 and a line total of 2 ×
                           ' 20 = 40.
                           Assert.Contains(Application.OpenForms.Cast(Of Form)(), Function(x) x.Text = "Barcode not found...")
                           Assert.Equal(1, f.dgvNewSale.Rows.Count)
                           Assert.Equal({"12345678901", "102", "2", "40"}, {"Barcode", "ProductCode", "Quantity", "LineTotal"}.Select(Function(c) CStr(f.dgvNewSale.Rows(0).Cells(c).Value)))
                           ' In this mode Button1 still hands back Panadol's code and name.
                           f.Button1.PerformClick()
                           Assert.Equal({"101", "Panadol"}, {f.txtProductCode.Text, f.cmbProducts.Text})
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub
End Class
