Imports System.Windows.Forms
Imports DevExpress.XtraBars

''' <summary>
''' The reports, accounts, expenses, labels and help jobs, run from the ribbon of the main window.
''' </summary>
Public Class ReportsTests
    ''' <summary>
    ''' Two sale days on consecutive days at different times, so the per-day reports must group by
    ''' calendar date; tests compare rows against D1.Date and D2.Date, not the full timestamps.
    ''' </summary>
    Private Shared ReadOnly D1 As New Date(2024, 3, 10, 10, 30, 0)
    Private Shared ReadOnly D2 As New Date(2024, 3, 11, 16, 0, 0)

    ''' <summary>An .xls file is an OLE2 compound document.</summary>
    Private Shared Function IsXls(file As String) As Boolean
        ' Reads the whole file and compares its first four bytes with the fixed compound-document
        ' signature; a missing file gives False instead of throwing.
        Return IO.File.Exists(file) AndAlso IO.File.ReadAllBytes(file).Take(4).SequenceEqual(New Byte() {&HD0, &HCF, &H11, &HE0})
    End Function

    ''' <summary>Clicks the ribbon item and returns the grid report it opened.</summary>
    Private Shared Function OpenReport(main As MDIMain, item As BarButtonItem) As DevexGridReport
        ' Relies on the click opening the report synchronously as the active MDI child; the CType
        ' throws if a different form type became active.
        item.PerformClick()
        Return CType(main.ActiveMdiChild, DevexGridReport)
    End Function

    ''' <summary>The shown rows of a grid report, one dictionary (field → value) each.</summary>
    Private Shared Function Rows(r As DevexGridReport) As List(Of Dictionary(Of String, Object))
        ' Columns are keyed by FieldName, not caption, so asserts must use the data field names
        ' such as "NetProfit" or "Balance (Receivables)".
        Dim fields = r.GridView.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().Select(Function(c) c.FieldName).ToList()
        ' Row handles 0 to RowCount - 1 are read one by one, giving the rows in the order the view
        ' currently shows them; with duplicate field names ToDictionary would throw.
        Return Enumerable.Range(0, r.GridView.RowCount).Select(Function(i) fields.ToDictionary(Function(f) f, Function(f) r.GridView.GetRowCellValue(i, f))).ToList()
    End Function

    ''' <summary>
    ''' Sale 1 has lines of 50 and 160 costing 42.5 and 136 with a discount of 10, so its profit is
    ''' 210 - 178.5 - 10 = 21.5. Sale 2 has one line of 80 costing 68, so its profit is 12. The
    ''' reports below derive their numbers from these figures.
    ''' </summary>
    Private Shared Sub AddTwoSales(db As TestDb)
        db.AddProduct(1, "Panadol", "10x1", 50, 4)
        db.AddProduct(2, "Brufen", "20x1", 200, 6.8)
        db.AddSale(1, D1, 200, 200, "", 10)
        db.AddSaleLine(1, 1, 1, 10, 50, 42.5)
        db.AddSaleLine(1, 2, 2, 20, 160, 136)
        db.AddSale(2, D2, 80, 50, "1")
        db.AddSaleLine(2, 1, 2, 10, 80, 68)
    End Sub

    ''' <summary>
    ''' The date goes through TestDb.Day, so the expense is stored as a day value that the daily and
    ''' monthly reports match against the sale dates.
    ''' </summary>
    Private Shared Sub AddDailyExpense(db As TestDb, day As Date, expense As String, amount As Double)
        db.Exec("Insert Into DailyExpenses (ExpenseDate, Expense, Amount) Values (@p0, @p1, @p2)", TestDb.Day(day), expense, amount)
    End Sub

    ' Job 1: the grid reports.
    <Fact>
    Public Sub DailyRevenueReportNetsTheDaysExpensesAndRefreshes()
        Using db As New TestDb
            AddTwoSales(db)
            AddDailyExpense(db, D1, "Stationery", 40)
            Ui.Run(Sub()
                       Using New Dialogs
                           Dim main = OpenMain()
                           Dim r = OpenReport(main, main.BarButtonItem38)
                           Assert.Equal("Daily Revenue Report", r.Text)
                           ' Keying by the row's date fails on duplicates, which makes sure the
                           ' report gives one row per sale day.
                           Dim byDay = Rows(r).ToDictionary(Function(x) CDate(x("Date")))
                           Assert.Equal({D1.Date, D2.Date}, byDay.Keys.OrderBy(Function(k) k).ToArray())
                           ' On D1, NetProfit = 21.5 sale profit - 40 expense = -18.5, and NetCash
                           ' = 200 takings - 40 = 160.
                           Assert.Equal({200D, 40D, -18.5D, 160D}, {"TotalAmount", "Daily Expense", "NetProfit", "NetCash"}.Select(Function(f) CDec(byDay(D1.Date)(f))).ToArray())
                           ' D2 has no expense, so its net profit is just sale 2's profit of 80 -
                           ' 68 = 12.
                           Assert.Equal(12D, CDec(byDay(D2.Date)("NetProfit")))
                           Assert.True(r.GridView.OptionsView.ShowFooter)
                           Assert.Equal(1, r.GridView.Columns("NetCash").Summary.Count)

                           ' Inserted after the report is open, so the next assert only passes if
                           ' Button2 re-queries the database; the expected D2 value becomes 12 -
                           ' 10 = 2.
                           AddDailyExpense(db, D2, "Transport", 10)
                           r.Button2.PerformClick()
                           Assert.Equal(2D, CDec(Rows(r).Single(Function(x) CDate(x("Date")) = D2.Date)("NetProfit")))
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub EachGridReportListsItsRowsFromTheTables()
        Using db As New TestDb
            AddTwoSales(db)
            AddDailyExpense(db, D1, "Stationery", 40)
            ' March 2024 gets 500 of monthly expense on top of the daily 40. The November 2023 row
            ' falls in a month with no sales and only appears in the monthly-expense list.
            db.Exec("Insert Into MonthlyExpenses (Month, Year, ExpenseDate, Expense, Amount) Values (3, 2024, '2024-03-01', 'Rent', 500), (11, 2023, '2023-11-01', 'Rent', 400)")
            db.AddCustomer(1, "Bilal", 30)
            db.AddCustomer(2, "Asad")
            db.AddSupplier(1, "Zafar Pharma", -500)
            ' A third sale in April gives the monthly report a second month; its profit is 70 - 42
            ' = 28, with no discount.
            db.AddSale(3, New Date(2024, 4, 2, 11, 0, 0), 70, 70)
            db.AddSaleLine(3, 1, 1, 7, 70, 42)
            ' Four ledger rows on D1: petty-cash expense, bank deposit, payables bill and a
            ' zero-amount sale entry. The transactions report below must show only IDs 1 and 2.
            db.Exec("Insert Into Transactions (TransID, TransDate, Account, Source, SourceNo, Memo, DebitAmount, CreditAmount) Values " &
                    "(1, '2024-03-10 10:00:00', 'PettyCash', 'Daily Expenses', -1, '', 40, 0), (2, '2024-03-10 11:00:00', 'BankCash', 'Add Cash To Bank', -1, '', 0, 100), " &
                    "(3, '2024-03-10 12:00:00', 'Payables', 'Purchase Bill', 1, '', 70, 0), (4, '2024-03-10 13:00:00', 'PettyCash', 'Sale', 1, '', 0, 0)")
            Ui.Run(Sub()
                       Using New Dialogs
                           Dim main = OpenMain()
                           Dim saleWise = Rows(OpenReport(main, main.BarButtonItem25))
                           ' Sale-wise profit per sale: 21.5 (after the discount of 10), 12 and
                           ' 28, in sale order.
                           Assert.Equal({21.5D, 12D, 28D}, saleWise.Select(Function(x) CDec(x("Profit"))).ToArray())
                           ' March has daily and monthly expenses, April none (counted as 0).
                           Dim monthly = Rows(OpenReport(main, main.BarButtonItem39)).ToDictionary(Function(x) CStr(x("DateName")))
                           ' March expense 540 = 40 daily + 500 monthly. March net = 21.5 + 12 -
                           ' 540 = -506.5. April has no expenses, so its net equals the 28 profit.
                           Assert.Equal({"540", "-506.5", "0", "28"}, {monthly("March-2024")("Expense"), monthly("March-2024")("NetProfit"), monthly("April-2024")("Expense"), monthly("April-2024")("NetProfit")}.Select(Function(v) CStr(CDec(v))))
                           ' All three sales are in 2024, so there is exactly one year row, and
                           ' its total is 200 + 80 + 70 = 350.
                           Dim yearly = Rows(OpenReport(main, main.BarButtonItem40)).Single()
                           Assert.Equal({"2024", "350"}, {CStr(yearly("Year")), CStr(CDec(yearly("TotalAmount")))})
                           Assert.Equal("Stationery", Rows(OpenReport(main, main.BarButtonItem46)).Single()("Expense"))
                           ' Monthly expenses are expected in date order, the older November 2023
                           ' row before March 2024.
                           Assert.Equal({"November 2023", "March 2024"}, Rows(OpenReport(main, main.BarButtonItem47)).Select(Function(x) x("Month") & " " & x("Year")).ToArray())
                           ' Rows come sorted by name, and a customer added without a balance
                           ' reports 0 rather than an empty value.
                           Assert.Equal({"Asad:0", "Bilal:30"}, Rows(OpenReport(main, main.BarButtonItem41)).Select(Function(x) x("Name") & ":" & CDec(x("Balance (Receivables)"))).ToArray())
                           ' The supplier was stored with -500 and the payables report shows it as
                           ' a positive 500.
                           Assert.Equal(500D, CDec(Rows(OpenReport(main, main.BarButtonItem42)).Single()("Balance (Payables)")))
                           Assert.Equal({1L, 2L}, Rows(OpenReport(main, main.BarButtonItem51)).Select(Function(x) CLng(x("TransID"))).ToArray())
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub

    ' Nothing in the program opens RevenueReport; its report buttons give the cursor back all the same.
    <Fact>
    Public Sub RevenueReportButtonsGiveTheCursorBack()
        Using db As New TestDb
            AddTwoSales(db)
            Ui.Run(Sub()
                       Using New Dialogs
                           Dim f As New RevenueReport
                           f.Show()
                           ' Each button is checked one at a time, so a button that leaves a wait
                           ' cursor fails on its own iteration.
                           For Each b In {f.Button1, f.Button2, f.Button3, f.Button4}
                               b.PerformClick()
                               Assert.Same(Cursors.Default, f.Cursor)
                           Next
                           f.Close()
                       End Using
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ExportToExcelWritesAnXlsAndACancelledDialogWritesNothing()
        Using db As New TestDb
            AddTwoSales(db)
            Dim file = IO.Path.Combine(db.Folder, "salewise.xls")
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           Dim r = OpenReport(main, main.BarButtonItem25)
                           ' With the default dialog answer the save dialog is not filled, so no
                           ' export message and no file may appear.
                           r.Button1.PerformClick()
                           Assert.Equal(0, Saw(d, "Export Done!"))
                           ' From here the save dialog is answered with the target path, so the
                           ' second click must write the file and announce it once.
                           d.Answer = Function(f) FillFileDialog(f, file)
                           r.Button1.PerformClick()
                           Assert.Equal(1, Saw(d, "Export Done!"))
                           Assert.True(IsXls(file))
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub

    ' Job 2: the stock reports and the alerts.
    Private Shared Sub AddStock(db As TestDb)
        ' Alerts are turned off by default so that opening the main window in the stock tests does
        ' not open extra report windows.
        db.Exec("Update Options Set Value='0' Where Name='AlertsShow'")
        db.AddProduct(1, "Panadol", "10x1", 50)
        db.AddProduct(2, "Brufen", "2x10", 400)
        db.AddProduct(3, "Gauze", "1x1", 0)
        ' Only products 1 and 2 get a minimum of 10 packs; product 3 has no stock and keeps its
        ' default minimum.
        db.Exec("Update ProductsManager Set MinimumStockLevelPack = 10 Where Code In (1, 2)")
        ' B1 expires in 10 days with stock, B2 in 60 days with stock, and B3 in 10 days with no
        ' stock, so the expiry checks cover an in-window batch, an out-of-window batch and an
        ' empty batch.
        db.Exec("Insert Into ExpiryManager (ProductCode, BatchNo, Stock, ExpiryDate) Values (1, 'B1', 50, @p0), (2, 'B2', 400, @p1), (2, 'B3', 0, @p0)",
                TestDb.Stamp(Date.Today.AddDays(10)), TestDb.Stamp(Date.Today.AddDays(60)))
    End Sub

    <Fact>
    Public Sub StockReportsListLowStockExpiringBatchesAndTheInventory()
        Using db As New TestDb
            AddStock(db)
            ' Two already-expired batches of 20 units each for product 2, dated out of insertion
            ' order, so the expiry report's date ordering is visible.
            db.Exec("Insert Into ExpiryManager (ProductCode, BatchNo, Stock, ExpiryDate) Values (2, 'B4', 20, '2020-01-05'), (2, 'B5', 20, '2019-12-20')")
            Dim file = IO.Path.Combine(db.Folder, "lowstock.xls")
            Ui.Run(Sub()
                       Using d As New Dialogs(Function(f) FillFileDialog(f, file))
                           Dim main = OpenMain()
                           main.BarButtonItem43.PerformClick()
                           Dim low = Child(Of LowStockReport)(main)
                           Dim names = Function() CType(low.DataGridView1.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(x) CStr(x("Product Name"))).ToArray()
                           ' Product 1 holds 50 units in packs of 10, i.e. 5 packs, below its
                           ' minimum of 10. Product 2's 400 units in packs of 20 make 20 packs, so
                           ' it is not listed.
                           Assert.Equal({"Panadol"}, names())
                           low.txtLowThreshold.Text = "25"
                           low.Button2.PerformClick()
                           ' A threshold of 25 packs puts product 2 (20 packs) on the list as
                           ' well.
                           Assert.Equal({"Panadol", "Brufen"}, names())
                           low.Button1.PerformClick()
                           Assert.True(IsXls(file))
                           ' Button3 restores the default list, dropping product 2 again.
                           low.Button3.PerformClick()
                           Assert.Equal({"Panadol"}, names())

                           main.BarButtonItem44.PerformClick()
                           Dim expiry = CType(Child(Of ExpiryReport)(main).DataGridView1.DataSource, DataTable)
                           ' Sorted by expiry date: B5 and B4 (20 units / 20 per pack = 1 pack),
                           ' then B1 (50 / 10 = 5 packs). B2 and B3 are absent, and dates print as
                           ' dd-MMM-yyyy in the invariant culture.
                           Assert.Equal("2|B5|1|20-Dec-2019|2|B4|1|05-Jan-2020|1|B1|5|" & Date.Today.AddDays(10).ToString("dd-MMM-yyyy", Globalization.CultureInfo.InvariantCulture),
                                        String.Join("|", expiry.Rows.Cast(Of DataRow)().Select(Function(x) x("ProductCode") & "|" & x("BatchNo") & "|" & x("Stock (Packs)") & "|" & x("ExpiryDate"))))

                           main.BarButtonItem45.PerformClick()
                           ' The inventory report lists every product, including product 3 with no
                           ' stock.
                           Assert.Equal(3, CType(Child(Of InventoryReport)(main).DataGridView1.DataSource, DataTable).Rows.Count)
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub LowStockThresholdMustBeANumber()
        Using db As New TestDb
            AddStock(db)
            Ui.Run(Sub()
                       Using New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem43.PerformClick()
                           Dim low = Child(Of LowStockReport)(main)
                           low.txtLowThreshold.Text = "abc"
                           low.Button2.PerformClick()
                           ' The bad threshold shows a message form with this title, and the grid
                           ' keeps the one-row default list.
                           Assert.Contains(Application.OpenForms.Cast(Of Form)(), Function(f) f.Text = "Please enter value in correct numeric format")
                           Assert.Equal(1, CType(low.DataGridView1.DataSource, DataTable).Rows.Count)
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AlertsOpenTheStockReportsAtStartAndDailyOnlyWhenTurnedOnAndDue()
        Using db As New TestDb
            AddStock(db)
            Ui.Run(Sub()
                       Using d As New Dialogs
                           OpenMain()
                           ' With AlertsShow at 0, startup raises neither alert.
                           Assert.Equal(0, Saw(d, "Low Stock Alert!!!") + Saw(d, "Expiry Items Alert!!!"))
                           CloseForms()
                       End Using
                   End Sub)
            db.Exec("Update Options Set Value='1' Where Name='AlertsShow'")
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           ' With alerts on, startup shows each alert once and opens both stock
                           ' reports as MDI children.
                           Assert.Equal({1, 1}, {Saw(d, "Low Stock Alert!!!"), Saw(d, "Expiry Items Alert!!!")})
                           Assert.NotEmpty(main.MdiChildren.OfType(Of LowStockReport)())
                           Assert.NotEmpty(main.MdiChildren.OfType(Of ExpiryReport)())
                           ' One daily tick: the first alert it raises stops the timer.
                           d.Answer = Function(f As Form) As Boolean
                                          ' Disabling the timer from inside the dialog answer
                                          ' limits the run to the tick already in progress;
                                          ' returning False leaves the dialog to its default
                                          ' handling.
                                          main.Timer1.Enabled = False
                                          Return False
                                      End Function
                           main.Timer1.Interval = 100
                           ' Pumps messages long enough for the 100 ms timer to fire at least
                           ' once.
                           Pump(400)
                           ' A single tick still raises both alerts, so each count reaches at
                           ' least 2 including the startup pair.
                           Assert.True(Saw(d, "Low Stock Alert!!!") >= 2 AndAlso Saw(d, "Expiry Items Alert!!!") >= 2)
                           CloseForms()
                       End Using
                   End Sub)
            ' Left: a batch expiring soon without stock (B3) and one in stock expiring after the 30 days (B2).
            db.Exec("Update ExpiryManager Set Stock = 0 Where BatchNo = 'B1'")
            Ui.Run(Sub()
                       Using d As New Dialogs
                           OpenMain()
                           ' Product 1 is still below its minimum in the products table, so the
                           ' low-stock alert stays. No batch with stock now expires within the
                           ' window, so there is no expiry alert.
                           Assert.Equal({1, 0}, {Saw(d, "Low Stock Alert!!!"), Saw(d, "Expiry Items Alert!!!")})
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub

    ' Job 3: the sales dashboard.
    <Fact>
    Public Sub SalesGraphDrawsRevenueInvestmentAndProfitPerDayAndTurns()
        Using db As New TestDb
            db.AddProduct(1, "Panadol", "10x1", 50, 4)
            db.AddSale(1, D1, 50, 50)
            ' Per day, the revenue, investment and profit are 50/40/10 on D1 and 25/20/5 on D2.
            db.AddSaleLine(1, 1, 1, 10, 50, 40)
            db.AddSale(2, D2, 25, 25)
            db.AddSaleLine(2, 1, 1, 5, 25, 20)
            Ui.Run(Sub()
                       Using New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem12.PerformClick()
                           Dim g = Child(Of SalesGraph)(main)
                           Dim chart = CType(g.Controls.Find("chart1", True).Single(), DataVisualization.Charting.Chart)
                           g.dtpStartDate.Value = D1.Date
                           g.dtpEndDate.Value = D2.Date
                           g.Button1.PerformClick()
                           Dim ys = Function(name As String) chart.Series(name).Points.Select(Function(p) p.YValues(0)).ToArray()
                           ' X values are the day dates as OLE Automation numbers, one point per
                           ' sale day in date order.
                           Assert.Equal({D1.Date.ToOADate(), D2.Date.ToOADate()}, chart.Series("Revenue").Points.Select(Function(p) p.XValue).ToArray())
                           Assert.Equal({50.0, 25.0}, ys("Revenue"))
                           Assert.Equal({40.0, 20.0}, ys("Investment"))
                           Assert.Equal({10.0, 5.0}, ys("Profit"))

                           g.ColumnGraphToolStripMenuItem.PerformClick()
                           Assert.All(chart.Series, Sub(s) Assert.Equal(DataVisualization.Charting.SeriesChartType.Column, s.ChartType))
                           g.LineGraphToolStripMenuItem.PerformClick()
                           Assert.All(chart.Series, Sub(s) Assert.Equal(DataVisualization.Charting.SeriesChartType.Line, s.ChartType))

                           g.Enable3DToolStripMenuItem.PerformClick()
                           ' Raise calls the chart's mouse handlers by name with a left-button
                           ' event at the given coordinates, simulating a drag.
                           Dim mouse = Sub(name As String, x As Integer, y As Integer) Raise(chart, name, New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
                           mouse("OnMouseDown", 100, 100)
                           mouse("OnMouseMove", 90, 110)
                           mouse("OnMouseUp", 90, 110)
                           Dim style = chart.ChartAreas("Default").Area3DStyle
                           ' After the drag of -10 in x and +10 in y, 3D is on and the area stands
                           ' at rotation 35 and inclination 50.
                           Assert.Equal({True, 35, 50}, New Object() {style.Enable3D, style.Rotation, style.Inclination})
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub SalesGraphWithoutSalesInTheDatesShowsTheError()
        Using db As New TestDb
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem12.PerformClick()
                           Dim g = Child(Of SalesGraph)(main)
                           g.Button1.PerformClick()
                           Dim chart = CType(g.Controls.Find("chart1", True).Single(), DataVisualization.Charting.Chart)
                           ' With no sales in the range the shown error text mentions ToOADate,
                           ' and the chart is left without any series.
                           Assert.Contains(d.Seen, Function(s) s.Contains("ToOADate"))
                           Assert.Empty(chart.Series)
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub

    ' Job 4: transfers and the accounts.
    <Fact>
    Public Sub TransferCashMovesMoneyAndViewAccountsShowsTheBalances()
        Using db As New TestDb
            db.AddCustomer(1, "Bilal", 30)
            db.AddCustomer(2, "Asad", -20)
            db.AddSupplier(1, "Zafar Pharma", -500)
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem50.PerformClick()
                           Dim t = Child(Of TransferCash)(main)
                           ' Traced from the asserted balances: Button4 adds 1000 to petty cash,
                           ' Button3 adds 300 to bank, Button1 moves 200 from petty to bank, and
                           ' Button2 moves 50 from bank to petty.
                           For Each s In {(t.Button4, "1000"), (t.Button3, "300"), (t.Button1, "200"), (t.Button2, "50")}
                               t.txtAmount.Text = s.Item2
                               s.Item1.PerformClick()
                           Next
                           Assert.Equal({2, 2}, {Saw(d, "Cash Added."), Saw(d, "Cash Transfered.")})
                           ' Petty cash 1000 - 200 + 50 = 850, bank 300 + 200 - 50 = 450.
                           Assert.Equal("BankCash:450|PettyCash:850", String.Join("|", db.Fill("Select AccountName, AccountValue From Accounts Where AccountName In ('PettyCash','BankCash') Order By AccountName").Rows.Cast(Of DataRow)().Select(Function(x) x(0) & ":" & CDec(x(1)))))
                           ' Each deposit writes one ledger row; each transfer writes two rows
                           ' sharing one TransID.
                           Assert.Equal("1|2|3|3|4|4", String.Join("|", db.Fill("Select TransID From Transactions Order By TransID").Rows.Cast(Of DataRow)().Select(Function(x) x(0))))

                           main.BarButtonItem36.PerformClick()
                           Dim v = Child(Of ViewAccounts)(main)
                           ' Payables 520 fits the supplier's -500 plus the customer at -20;
                           ' receivables 30 comes from the customer at +30.
                           Assert.Equal({"850", "450", "520", "30"}, {v.txtPettyCash.Text, v.txtBankCash.Text, v.txtPayables.Text, v.txtReceivables.Text})
                           db.Exec("Update Accounts Set AccountValue = 900 Where AccountName = 'PettyCash'")
                           db.Exec("Update Customers Set Balance = 0")
                           db.Exec("Update Suppliers Set Balance = 0")
                           v.Button1.PerformClick()
                           ' Button1 re-reads all three sources, so the database changes made
                           ' after opening show up; BankCash is not rechecked.
                           Assert.Equal({"900", "0", "0"}, {v.txtPettyCash.Text, v.txtPayables.Text, v.txtReceivables.Text})
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub TransferCashRefusesAnEmptyOrZeroAmount()
        Using db As New TestDb
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem50.PerformClick()
                           Dim t = Child(Of TransferCash)(main)
                           For Each amount In {"", "0"}
                               For Each b In {t.Button1, t.Button2, t.Button3, t.Button4}
                                   t.txtAmount.Text = amount
                                   b.PerformClick()
                               Next
                           Next
                           ' Two amounts times four buttons give eight refusals, and none writes a
                           ' transaction or changes an account.
                           Assert.Equal(8, Saw(d, "Please enter amount"))
                           Assert.Equal(0, CInt(db.Scalar("Select Count(*) From Transactions")))
                           Assert.Equal(0D, CDec(db.Scalar("Select Sum(AccountValue) From Accounts")))
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub

    ' Job 5: the expense manager.
    <Fact>
    Public Sub ExpenseManagerRecordsExpensesFromPettyCashIntoTheReports()
        Using db As New TestDb
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem37.PerformClick()
                           Dim b = Child(Of BillExpenses)(main)
                           b.dtpDaily.Value = D1
                           ' Each pair is expense type and amount; Button4 adds one entry to the
                           ' pending daily list, and Button3 later saves the list.
                           For Each e In {("Miscellaneous", "150"), ("Transport Charges", "75.5")}
                               b.cmbDailyExpenseType.SelectedItem = e.Item1
                               b.txtDailyExpense.Text = e.Item2
                               b.Button4.PerformClick()
                           Next
                           b.Button3.PerformClick()
                           b.cmbMonthlyExpenseType.SelectedItem = "Telephone"
                           b.txtMonthlyExpense.Text = "1200"
                           b.Button2.PerformClick()
                           b.Button1.PerformClick()
                           Assert.Equal({1, 1}, {Saw(d, "Daily Expenses Recorded"), Saw(d, "Monthly Expenses Recorded")})
                           ' The monthly row records March 2024 for the Telephone expense;
                           ' decimals are formatted with "0.##" so 1200 compares as text.
                           Assert.Equal("3|2024|Telephone|1200", String.Join("|", db.Fill("Select Month, Year, Expense, Amount From MonthlyExpenses").Rows(0).ItemArray.Select(Function(x) If(TypeOf x Is Decimal, CDec(x).ToString("0.##"), x.ToString()))))
                           Assert.Equal({"150 Daily Expenses", "75.5 Daily Expenses", "1200 Monthly Expenses"}, db.Fill("Select DebitAmount, Source From Transactions Where Account='PettyCash' Order By TransID").Rows.Cast(Of DataRow)().Select(Function(x) CDec(x(0)).ToString("0.##") & " " & x(1)).ToArray())
                           ' Every saved expense debits petty cash: -(150 + 75.5 + 1200) =
                           ' -1425.5.
                           Assert.Equal(-1425.5D, CDec(db.Scalar("Select AccountValue From Accounts Where AccountName='PettyCash'")))

                           Dim daily = Rows(OpenReport(main, main.BarButtonItem46))
                           Assert.Equal({"Miscellaneous", "Transport Charges"}, daily.Select(Function(x) CStr(x("Expense"))).OrderBy(Function(x) x).ToArray())
                           Assert.All(daily, Sub(x) Assert.Equal(D1.Date, CDate(x("Date"))))
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ExpenseTypeDialogsAddAndDeleteTheTypesTheManagerOffers()
        Using db As New TestDb
            ' Runs for every dialog shown; only the category editors are driven, and any other
            ' form returns False unhandled.
            Dim edit = Function(f As Form) As Boolean
                           Dim types = TryCast(f, CategoryListEditor)
                           If types Is Nothing Then Return False
                           types.txtCategory.Text = If(TypeOf f Is DailyExpenseTypes, "Stationery", "Rent")
                           types.Button2.PerformClick()
                           types.lstCategories.SelectedItem = "Miscellaneous"
                           types.Button3.PerformClick()
                           types.Button1.PerformClick()
                           Return True
                       End Function
            Ui.Run(Sub()
                       Using New Dialogs(edit)
                           Dim main = OpenMain()
                           main.BarButtonItem37.PerformClick()
                           Dim b = Child(Of BillExpenses)(main)
                           b.Button6.PerformClick()
                           b.Button5.PerformClick()
                           ' The daily list lost Miscellaneous and gained Stationery, and the
                           ' manager's combo reloads after the editor closes, in alphabetical
                           ' order.
                           Assert.Equal({"Stationery", "Transport Charges"}, b.cmbDailyExpenseType.Items.Cast(Of String)().ToArray())
                           ' Monthly types gain Rent and lack Miscellaneous, again in alphabetical
                           ' order.
                           Assert.Equal({"Electricity", "Mobile", "Rent", "Sui Gas", "Telephone"}, b.cmbMonthlyExpenseType.Items.Cast(Of String)().ToArray())
                           Assert.Equal(2, CInt(db.Scalar("Select Count(*) From DailyExpenseTypes")))
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ExpenseManagerChecksAmountTypeAndAnEmptyList()
        Using db As New TestDb
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem37.PerformClick()
                           Dim b = Child(Of BillExpenses)(main)
                           ' No expense type is selected: the empty amount, the non-number and the
                           ' valid 10 each fail on a different check in turn.
                           For Each amount In {"", "abc", "10"}
                               b.txtDailyExpense.Text = amount
                               b.Button4.PerformClick()
                           Next
                           b.txtMonthlyExpense.Text = "abc"
                           b.Button2.PerformClick()
                           b.Button3.PerformClick()
                           b.Button1.PerformClick()
                           ' The counts combine the daily loop, the bad monthly amount and the two
                           ' saves of empty lists, and nothing reaches any table.
                           Assert.Equal({1, 2, 1, 2}, {Saw(d, "Please enter Expense Amount"), Saw(d, "Please enter a valid Expense Amount"), Saw(d, "Please select Expense Type"), Saw(d, "Please enter some expenses first")})
                           Assert.Equal(0, CInt(db.Scalar("Select (Select Count(*) From DailyExpenses) + (Select Count(*) From MonthlyExpenses) + (Select Count(*) From Transactions)")))
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub

    ' Job 6: labels.
    Private Shared Sub AddLabelledProducts(db As TestDb)
        ' This business category makes the print-labels ribbon group visible.
        db.Exec("Update Options Set Value='General Store' Where Name='BusinessCategory'")
        db.AddProduct(1, "Panadol", "1x1", 50)
        db.AddProduct(2, "Brufen", "1x1", 50)
        ' Only product 1 gets an 11-digit barcode and a loose price; product 2's short barcode
        ' keeps it out of the label product list.
        db.Exec("Update ProductsManager Set Barcode='48308693109', LastSalePriceLoose=1250 Where Code=1")
        db.Exec("Update ProductsManager Set Barcode='12345' Where Code=2")
    End Sub

    <Fact>
    Public Sub PrintLabelsPreviewsAndPrintsThePickedProductsLabel()
        Using db As New TestDb
            AddLabelledProducts(db)
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           Assert.True(main.RibbonPageGroupPrintLabels.Visible)
                           main.BarButtonItemPrintLabels.PerformClick()
                           Dim p = Child(Of PrintBarcodes)(main)
                           ' The picker offers only the product with the 11-digit barcode.
                           Assert.Equal({"Panadol"}, p.cmbProducts.Items.Cast(Of String)().ToArray())
                           p.cmbProducts.SelectedItem = "Panadol"
                           ' The price is shown with group separators in the current culture, and
                           ' the barcode control mirrors the text box.
                           Assert.Equal({"48308693109", "Panadol", (1250).ToString("N0"), "48308693109"}, {p.txtBarcode.Text, p.txtProductName.Text, p.txtPrice.Text, p.BarCodeControl1.Text})

                           p.btnPrint.PerformClick()
                           Dim preview = Application.OpenForms.Cast(Of Form)().Single(Function(f) f.Text = "Print Preview")
                           Dim label = CType(PreviewReport(), BarcodeXtraReport)
                           ' The preview report puts "Rs. " before the price, which the form's
                           ' price box does not show.
                           Assert.Equal({"Panadol", "Rs. " & (1250).ToString("N0"), "48308693109"}, {label.txtLabel.Text, label.txtPrice.Text, label.BarCodeControl1.Text})
                           preview.Close()

                           p.Button1.PerformClick()
                           ' Without installed printers the print button reports it once; with
                           ' printers the test checks nothing here.
                           If Drawing.Printing.PrinterSettings.InstalledPrinters.Count = 0 Then Assert.Equal(1, Saw(d, "No printers are installed."))
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub PrintLabelsExplainsAMissingBarcodeAndGeneratesANewOne()
        Using db As New TestDb
            AddLabelledProducts(db)
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItemPrintLabels.PerformClick()
                           Dim p = Child(Of PrintBarcodes)(main)
                           ' Typing a name the picker does not list and pressing Enter triggers
                           ' the missing-barcode message and leaves the barcode empty.
                           TypeInto(p.cmbProducts, "Brufen", Keys.Enter)
                           Assert.Equal(1, Saw(d, "Barcode not found or barcodes generated from this software can only be printed."))
                           Assert.Equal("", p.txtBarcode.Text)

                           p.btnGenerateBarcode.PerformClick()
                           ' A generated barcode is 11 digits, like the one the picker accepts.
                           Assert.Matches("^\d{11}$", p.txtBarcode.Text)
                           ' Generating fills the barcode control and clears the product and price
                           ' fields.
                           Assert.Equal({p.txtBarcode.Text, "", ""}, {p.BarCodeControl1.Text, p.cmbProducts.Text, p.txtPrice.Text})
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub

    ' Job 7: About, Help Tutorial, Exit.
    <Fact>
    Public Sub AboutShowsTheFingerprintHelpOpensTheTutorialAndExitCloses()
        Using db As New TestDb
            db.Exec("Update Options Set Value='0' Where Name='TutorialShow'")
            ' Captured by the dialog callback when the About message appears; returning False
            ' leaves the message to the default handling.
            Dim about As String() = Nothing
            Dim look = Function(f As Form) As Boolean
                           Dim m = TryCast(f, TrialMessage)
                           If m IsNot Nothing Then about = {m.Text, m.Label1.Text, m.TextBox1.Text}
                           Return False
                       End Function
            Ui.Run(Sub()
                       Using New Dialogs(look)
                           Dim main = OpenMain()
                           main.BarButtonItem28.PerformClick()
                           ' The About message shows the licensing library's fingerprint for this
                           ' machine.
                           Assert.Equal({"About Melderex", "All rights reserved!", Licensing.Library.GetFingerPrintForThisPC()}, about)

                           ' TutorialShow was set to 0, so startup opens no tutorial and the check
                           ' below sees only the one Help opens.
                           Assert.Empty(main.MdiChildren)
                           main.BarButtonItem49.PerformClick()
                           Assert.Contains("How to use Melderex", CType(main.ActiveMdiChild, HelpTutorial).txtTutorial.Text)

                           main.iExit.PerformClick()
                           ' Exit disposes the main window rather than just hiding it.
                           Assert.True(main.IsDisposed)
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub
End Class
