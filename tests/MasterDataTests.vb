Imports System.Windows.Forms

Public Class MasterDataTests
    ''' <summary>
    ''' The message the customer, supplier and product screens show when a code or name is already
    ''' taken. It is compared whole inside the Said lists.
    ''' </summary>
    Private Const Duplicate As String = "Either code or name already exists. Please choose some other."

    ''' <summary>
    ''' Fills every field the pharmacy product screen needs, using the seeded General company and
    ''' category and the Piece unit. The caller gives the name, pack quantity and both prices.
    ''' </summary>
    Private Shared Sub FillPharma(f As ProductsManagerPharma, name As String, pack As String, loose As String, packPrice As String)
        f.txtName.Text = name
        f.cmbCompany.SelectedItem = "General"
        f.cmbCategory.SelectedItem = "General"
        f.cmbUnits.SelectedItem = "Piece"
        f.txtPackQuantity.Text = pack
        f.txtSalePriceLoose.Text = loose
        f.txtSalePricePack.Text = packPrice
        f.txtSpecs.Text = "Tablet"
        f.txtDescription.Text = "A1"
    End Sub

    ''' <summary>
    ''' Adds two pharmacy products, finds the first by part of its name and changes its pack price,
    ''' then checks every saved column.
    ''' </summary>
    <Fact>
    Public Sub PharmacyProductsAreAddedFoundAndUpdated()
        Using db As New TestDb
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           ' BarButtonItem10 opens the product screen. Under the default business
                           ' category that is the pharmacy screen that Child(Of
                           ' ProductsManagerPharma) expects.
                           main.BarButtonItem10.PerformClick()
                           Dim f = Child(Of ProductsManagerPharma)(main)
                           FillPharma(f, "Panadol", "10x1", "2.5", "25")
                           f.btnAdd.PerformClick()
                           ' Reset clears the form, so the second Add makes a new product instead
                           ' of acting on the first.
                           f.btnReset.PerformClick()
                           FillPharma(f, "Cough Syrup", "1x1", "120", "120")
                           f.btnAdd.PerformClick()
                           ' Typing a few letters and releasing a key runs the screen's KeyUp
                           ' search, which loads the matching product into the edit boxes. The two
                           ' checks confirm that before the update.
                           TypeInto(f.txtSelectProduct, "pan")
                           Assert.Equal("Panadol", f.txtName.Text)
                           Assert.Equal("10x1", f.txtPackQuantity.Text)
                           f.txtSalePricePack.Text = "30"
                           ' Button2 is Update. Only the pack price changes, so the row read back
                           ' later shows 30 with every other field as first saved.
                           f.Button2.PerformClick()
                           Assert.True(Saw(d, "Product Updated") > 0, String.Join("|", d.Seen))
                           CloseForms()
                       End Using
                   End Sub)
            ' Read after Ui.Run returns, once every form is closed. Rows come in Code order, and
            ' every value is turned into a string for comparison, so the loose price reads "2.5"
            ' and IsActive reads "1".
            Dim t = db.Fill("Select Name, PackQuantity, LastSalePriceLoose, LastSalePricePack, Specification, Description, Unit, IsActive From ProductsManager Order By Code")
            Assert.Equal(2, t.Rows.Count)
            Assert.Equal({"Panadol", "10x1", "2.5", "30", "Tablet", "A1", "Piece", "1"}, t.Rows(0).ItemArray.Select(Function(v) CStr(v)).ToArray())
            Assert.Equal("Cough Syrup", t.Rows(1)("Name"))
        End Using
    End Sub

    ''' <summary>
    ''' Four Add attempts, each changed from the one before, are all refused with their own message.
    ''' </summary>
    <Fact>
    Public Sub ProductEntryMistakesAreRefusedWithTheirMessages()
        Using db As New TestDb
            ' The seeded product 1 already carries the barcode typed below, so the second attempt
            ' hits the barcode check and names that product.
            db.AddProduct(1, "Panadol", "10x1", 0)
            db.Exec("Update ProductsManager Set Barcode='12345678901' Where Code=1")
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem10.PerformClick()
                           Dim f = Child(Of ProductsManagerPharma)(main)
                           ' The attempts fail in this order: a pack quantity of "10" instead of
                           ' the NxM form, a barcode already in use, no company, then code 1,
                           ' which exists. Said must list the four messages in that order.
                           FillPharma(f, "Brufen", "10", "1", "10")
                           f.btnAdd.PerformClick()
                           f.txtPackQuantity.Text = "10x1"
                           f.txtBarcode.Text = "12345678901"
                           f.btnAdd.PerformClick()
                           f.txtBarcode.Text = ""
                           f.cmbCompany.SelectedIndex = -1
                           f.btnAdd.PerformClick()
                           f.cmbCompany.SelectedItem = "General"
                           f.txtCode.Text = "1"
                           f.btnAdd.PerformClick()
                           Assert.Equal({"Please enter Pack Quantity in proper format, e.g. 10x1", "This barcode already exists for [Panadol]", "Please choose some Company", Duplicate},
                                        Said(d))
                           CloseForms()
                       End Using
                   End Sub)
            ' Only the seeded product is left, so none of the four attempts saved anything.
            ' Count(*) comes back as a Long here.
            Assert.Equal(1L, CLng(db.Scalar("Select Count(*) From ProductsManager")))
        End Using
    End Sub

    <Fact>
    Public Sub ProductDeleteIsRefusedWhileAPurchaseUsesIt()
        Using db As New TestDb
            db.AddProduct(1, "Panadol", "10x1", 0)
            db.AddProduct(2, "Brufen", "1x1", 0)
            db.AddProduct(3, "Soap", "1x1", 0)
            ' A purchase bill line uses product 1, so it has an active reference. Products 2 and 3
            ' have none.
            db.Exec("Insert Into PurchaseBillDetail (POID, RowID, ProductCode, Quantity, Type, BatchNo) Values (1, 1, 1, 10, 'Loose', '')")
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem10.PerformClick()
                           Dim f = Child(Of ProductsManagerPharma)(main)
                           f.ListProducts.SelectedItem = "Panadol"
                           ' Button1 is Delete. Product 1 is refused and stays in the list, and
                           ' product 2 is taken off, leaving the first and third.
                           f.Button1.PerformClick()
                           f.ListProducts.SelectedItem = "Brufen"
                           f.Button1.PerformClick()
                           Assert.Equal({"Panadol", "Soap"}, f.ListProducts.Items.Cast(Of String)().ToArray())
                           Assert.True(Saw(d, "This Product cannot be deleted as it has active references.") > 0)
                           ' The general store's screen deletes the row instead of deactivating it.
                           db.Exec("Update Options Set Value='General Store' Where Name='BusinessCategory'")
                           ' The main form is opened again after the option change, so that
                           ' BarButtonItem10 opens the general store's product screen.
                           main = OpenMain()
                           main.BarButtonItem10.PerformClick()
                           Dim g = Child(Of ProductsManager)(main)
                           g.ListProducts.SelectedItem = "Panadol"
                           g.Button1.PerformClick()
                           g.ListProducts.SelectedItem = "Soap"
                           g.Button1.PerformClick()
                           ' Both screens refuse product 1, so the message is seen twice in all.
                           Assert.Equal(2, d.Seen.Where(Function(s) s.EndsWith("has active references.")).Count())
                           CloseForms()
                       End Using
                   End Sub)
            ' The third product is gone from the table. The second, deleted on the pharmacy
            ' screen, is still there with IsActive 0, and the first stays active.
            Assert.Equal({"Panadol:1", "Brufen:0"}, Lines(db, "Select Name, IsActive From ProductsManager Order By Code", ":"))
        End Using
    End Sub

    ''' <summary>
    ''' Adds a general store product whose company, category and unit are first created through
    ''' their own modal dialogs.
    ''' </summary>
    <Fact>
    Public Sub GeneralStoreProductWithNewCompanyCategoryAndUnit()
        Using db As New TestDb
            db.Exec("Update Options Set Value='General Store' Where Name='BusinessCategory'")
            Ui.Run(Sub()
                       ' One handler answers three modal dialogs, told apart by type. Each one's
                       ' steps are queued with Later and end with Button1, and any other form gets
                       ' False.
                       Using d As New Dialogs(Function(f)
                                                  If TypeOf f Is Companies Then
                                                      Dim c = DirectCast(f, Companies)
                                                      Return Later(f, Sub()
                                                                          ' In the companies dialog Button2 adds the typed
                                                                          ' name and Button3 deletes the selected one. Two are
                                                                          ' added and the second is removed, so the product
                                                                          ' screen's list shows one new company plus General.
                                                                          c.txtCompany.Text = "Acme" : c.Button2.PerformClick()
                                                                          c.txtCompany.Text = "Zeta" : c.Button2.PerformClick()
                                                                          c.lstCompanies.SelectedItem = "Zeta" : c.Button3.PerformClick()
                                                                          c.Button1.PerformClick()
                                                                      End Sub)
                                                  ElseIf TypeOf f Is Categories Then
                                                      Dim c = DirectCast(f, Categories)
                                                      Return Later(f, Sub()
                                                                          c.txtCategory.Text = "Soaps" : c.Button2.PerformClick()
                                                                          c.Button1.PerformClick()
                                                                      End Sub)
                                                  ElseIf TypeOf f Is Units Then
                                                      Dim c = DirectCast(f, Units)
                                                      Return Later(f, Sub()
                                                                          c.txtUnit.Text = "Bar" : c.Button2.PerformClick()
                                                                          c.Button1.PerformClick()
                                                                      End Sub)
                                                  End If
                                                  Return False
                                              End Function)
                           Dim main = OpenMain()
                           main.BarButtonItem10.PerformClick()
                           Dim p = Child(Of ProductsManager)(main)
                           ' These three buttons open the dialogs answered above. Their new
                           ' entries can then be selected on the lines below.
                           p.Button3.PerformClick()
                           p.Button5.PerformClick()
                           p.Button6.PerformClick()
                           Assert.Equal({"Acme", "General"}, p.cmbCompany.Items.Cast(Of String)().ToArray())
                           p.txtName.Text = "Soap Bar"
                           p.cmbCompany.SelectedItem = "Acme"
                           p.cmbCategory.SelectedItem = "Soaps"
                           p.cmbUnits.SelectedItem = "Bar"
                           p.txtSalePriceLoose.Text = "45"
                           ' Button7 is pressed before Add, and the saved row then carries an
                           ' 11-digit barcode although none was typed.
                           p.Button7.PerformClick()
                           p.btnAdd.PerformClick()
                           Assert.True(Saw(d, "Product Added") > 0, String.Join("|", d.Seen))
                           CloseForms()
                       End Using
                   End Sub)
            Dim r = db.Fill("Select Company, Category, Unit, PackQuantity, LastSalePriceLoose, Barcode From ProductsManager").Rows(0)
            ' No pack quantity was typed and the row holds "1X1". Only the first five columns are
            ' compared here; the barcode is checked by pattern on the next line.
            Assert.Equal({"Acme", "Soaps", "Bar", "1X1", "45"}, r.ItemArray.Take(5).Select(Function(v) CStr(v)).ToArray())
            Assert.Matches("^\d{11}$", CStr(r("Barcode")))
            ' The company added and then deleted in the dialog leaves no row behind.
            Assert.Equal(0L, CLng(db.Scalar("Select Count(*) From Companies Where Company='Zeta'")))
        End Using
    End Sub

    <Fact>
    Public Sub CompaniesDialogRefusesASecondCompanyOfTheSameName()
        Using db As New TestDb
            Ui.Run(Sub()
                       Using d As New Dialogs(Function(f)
                                                  Dim c = TryCast(f, Companies)
                                                  If c Is Nothing Then Return False
                                                  Return Later(f, Sub()
                                                                      ' The same company is added twice. The second add
                                                                      ' shows the database's primary-key message word for
                                                                      ' word, and the count below shows a single row.
                                                                      c.txtCompany.Text = "Searle" : c.Button2.PerformClick()
                                                                      c.txtCompany.Text = "Searle" : c.Button2.PerformClick()
                                                                      c.Button1.PerformClick()
                                                                  End Sub)
                                              End Function)
                           Dim main = OpenMain()
                           main.BarButtonItem10.PerformClick()
                           ' Button3 on the pharmacy screen opens the companies dialog answered
                           ' above.
                           Child(Of ProductsManagerPharma)(main).Button3.PerformClick()
                           Assert.Equal({"Violation of PRIMARY KEY constraint 'PK_Companies'. Cannot insert duplicate key in object 'Companies'. The duplicate key is (Company)."}, Said(d))
                           CloseForms()
                       End Using
                   End Sub)
            Assert.Equal(1L, CLng(db.Scalar("Select Count(*) From Companies Where Company='Searle'")))
        End Using
    End Sub

    ''' <summary>
    ''' Adds two customers, finds the first by part of its name, changes its city and checks the
    ''' stored columns.
    ''' </summary>
    <Fact>
    Public Sub CustomersAreAddedFoundAndUpdated()
        Using db As New TestDb
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem11.PerformClick()
                           Dim f = Child(Of CustomersManager)(main)
                           f.txtName.Text = "Ali Traders"
                           f.txtCity.Text = "Lahore"
                           f.cmbCountry.SelectedItem = "Pakistan"
                           f.btnAdd.PerformClick()
                           f.btnReset.PerformClick()
                           f.txtName.Text = "Bilal Stores"
                           f.txtTel.Text = "021-555"
                           f.btnAdd.PerformClick()
                           ' The search loads the first customer, as its updated row below shows.
                           ' Its country has to come back selected in the combo before the city is
                           ' changed and Button2 updates the row.
                           TypeInto(f.txtSelectCustomer, "al")
                           Assert.Equal("Pakistan", f.cmbCountry.SelectedItem)
                           f.txtCity.Text = "Multan"
                           f.Button2.PerformClick()
                           Assert.True(Saw(d, "Customer Updated") > 0, String.Join("|", d.Seen))
                           CloseForms()
                       End Using
                   End Sub)
            ' Values are joined by single spaces, so empty columns show as runs of spaces. The
            ' first row has no telephone; the second has no city or country.
            Assert.Equal({"1 Ali Traders Multan Pakistan ", "2 Bilal Stores   021-555"}, Lines(db, "Select Code, Name, City, Country, Telephone From Customers Order By Code", " "))
        End Using
    End Sub

    <Fact>
    Public Sub SuppliersWithANewCountryAreAddedAndUpdated()
        Using db As New TestDb
            Ui.Run(Sub()
                       Using d As New Dialogs(Function(f)
                                                  If Not TypeOf f Is Countries Then Return False
                                                  Dim c = DirectCast(f, Countries)
                                                  Return Later(f, Sub()
                                                                      c.txtCountry.Text = "China" : c.Button2.PerformClick()
                                                                      c.Button1.PerformClick()
                                                                  End Sub)
                                              End Function)
                           Dim main = OpenMain()
                           main.BarButtonItem23.PerformClick()
                           Dim f = Child(Of SuppliersManager)(main)
                           ' Button3 opens the countries dialog, which adds the new country, so it
                           ' can be selected two lines below.
                           f.Button3.PerformClick()
                           f.txtName.Text = "Zeta Distributors"
                           f.cmbCountry.SelectedItem = "China"
                           f.txtPaymentTerms.Text = "30 days"
                           f.btnAdd.PerformClick()
                           f.btnReset.PerformClick()
                           f.txtName.Text = "Omega Supplies"
                           f.btnAdd.PerformClick()
                           TypeInto(f.txtSelectSupplier, "ze")
                           ' The countries dialog opened again keeps the loaded supplier's country.
                           f.Button3.PerformClick()
                           f.txtDeliveryTerms.Text = "FOB"
                           f.Button2.PerformClick()
                           Assert.True(Saw(d, "Supplier Updated") > 0, String.Join("|", d.Seen))
                           CloseForms()
                       End Using
                   End Sub)
            ' The second supplier was saved with only a name, so its country and both terms are
            ' empty, which gives the trailing spaces.
            Assert.Equal({"1 Zeta Distributors China 30 days FOB", "2 Omega Supplies   "}, Lines(db, "Select Code, Name, Country, PaymentTerms, DeliveryTerms From Suppliers Order By Code", " "))
        End Using
    End Sub

    <Fact>
    Public Sub ContactsInUseAreNotDeletedAndDuplicateCodesAreRefused()
        Using db As New TestDb
            db.AddCustomer(1, "Ali Traders")
            db.AddCustomer(2, "Bilal Stores")
            db.AddCustomer(3, "Chand Co")
            db.AddSupplier(1, "Zeta")
            db.AddSupplier(2, "Omega")
            ' Customer 1 has a sale, customer 2 a sale return and supplier 1 a purchase bill, so
            ' each has a reference. Customer 3 and supplier 2 have none.
            db.AddSale(1, Date.Now, 10, 0, "1")
            db.Exec("Insert Into SaleReturn (SaleID, SubTotal, Discount, TotalAmount, PaidAmount, SaleDate, CustomerCode) Values (2, 5, 0, 5, 5, @p0, '2')", TestDb.Stamp(Date.Now))
            db.Exec("Insert Into PurchaseBill (POID, PurchaseDate, SupplierCode, SupplierInvoiceNo, TotalAmount, AppliedAmount) Values (1, @p0, '1', 'INV1', 100, 0)", TestDb.Stamp(Date.Now))
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem11.PerformClick()
                           Dim c = Child(Of CustomersManager)(main)
                           For Each name In {"Ali Traders", "Bilal Stores", "Chand Co"}
                               c.ListCustomers.SelectedItem = name
                               ' Button1 is Delete. The two customers with references are refused,
                               ' and the third asks for confirmation and is then deleted.
                               c.Button1.PerformClick()
                           Next
                           c.txtName.Text = "Dawood"
                           ' Code 1 exists, which gives the duplicate message. Clearing the name
                           ' then gives the empty-name message instead.
                           c.txtCode.Text = "1"
                           c.btnAdd.PerformClick()
                           c.txtName.Text = ""
                           c.btnAdd.PerformClick()
                           main.BarButtonItem23.PerformClick()
                           Dim s = Child(Of SuppliersManager)(main)
                           For Each name In {"Zeta", "Omega"}
                               s.ListSuppliers.SelectedItem = name
                               s.Button1.PerformClick()
                           Next
                           s.txtName.Text = "Sigma"
                           s.txtCode.Text = "1"
                           s.btnAdd.PerformClick()
                           ' The expected list fixes the order of the checks and shows each
                           ' refused delete giving its message once.
                           Assert.Equal({"This Customer cannot be deleted as it has active references.", "This Customer cannot be deleted as it has active references.",
                                         "Selected customer would be deleted. Proceed?", "Customer Deleted", Duplicate, "Please enter customer name",
                                         "This Supplier cannot be deleted as it has active references.", "Selected supplier would be deleted. Proceed?", "Supplier Deleted", Duplicate}, Said(d))
                           CloseForms()
                       End Using
                   End Sub)
            ' Deleting only sets the row inactive.
            Assert.Equal("Ali Traders True|Bilal Stores True|Chand Co False", Rows(db, "Select Name, IsActive From Customers Order By Code"))
            ' The supplier with a purchase bill stays active, and the other is only marked
            ' inactive.
            Assert.Equal("Zeta True|Omega False", Rows(db, "Select Name, IsActive From Suppliers Order By Code"))
        End Using
    End Sub

    ''' <summary>
    ''' Adds two logins, refuses one without a password, updates the first without retyping its
    ''' password and deletes the second.
    ''' </summary>
    <Fact>
    Public Sub LoginsAreAddedUpdatedAndDeleted()
        Using db As New TestDb
            Dim stored As String = Nothing
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem29.PerformClick()
                           Dim f = Child(Of EmployeeManager)(main)
                           f.txtName.Text = "Sara Khan" : f.txtLogin.Text = "sara" : f.txtPassword.Text = "s3cret" : f.rdSalesPerson.Checked = True
                           f.btnAdd.PerformClick()
                           ' Read right after the add and before the update below, so the final
                           ' check shows that Update with an empty password box keeps the same
                           ' stored value.
                           stored = CStr(db.Scalar("Select Password From EmployeeManager Where Login='sara'"))
                           f.btnReset.PerformClick()
                           f.txtName.Text = "Omar Ali" : f.txtLogin.Text = "omar" : f.txtPassword.Text = "" : f.rdAdmin.Checked = True
                           ' Adding with an empty password is refused with "Please enter
                           ' password". The retry with a password saves the second login.
                           f.btnAdd.PerformClick()
                           f.txtPassword.Text = "pw2"
                           f.btnAdd.PerformClick()
                           TypeInto(f.txtSelectEmployee, "sa")
                           ' The password is not shown, and Update with the box left empty keeps it.
                           Assert.Equal("", f.txtPassword.Text)
                           f.txtCity.Text = "Lahore"
                           f.Button2.PerformClick()
                           f.ListEmployees.SelectedItem = "Omar Ali"
                           ' Deleting the second login removes it from the list and, as the rows
                           ' below show, from the table as well.
                           f.Button1.PerformClick()
                           Assert.Equal({"Administrator", "Sara Khan"}, f.ListEmployees.Items.Cast(Of String)().ToArray())
                           Assert.True(Saw(d, "Please enter password") > 0)
                           CloseForms()
                       End Using
                   End Sub)
            ' Only two rows remain. The seeded administrator row is unchanged, and the new login
            ' keeps the value read earlier with the city set by Update.
            Assert.Equal({"1 Administrator admin admin Admin ", "2 Sara Khan sara " & stored & " SalesPerson Lahore"}, Lines(db, "Select EmployeeCode, Name, Login, Password, Role, City From EmployeeManager Order By EmployeeCode", " "))
            ' Stored as a salted hash, not as the password itself.
            Assert.Equal(41, stored.Length)
            Assert.DoesNotContain("s3cret", stored)
        End Using
    End Sub

    ' Pay Amount, Receive Amount and Pay Salary and their inputs are hidden in the form's designer;
    ' the tests show them to press them.
    Private Shared Function OpenPayments(main As MDIMain, employee As String) As EmployeeManager
        main.BarButtonItem29.PerformClick()
        ' Selecting the employee in the list is what the three payment buttons then act on.
        Dim f = Child(Of EmployeeManager)(main)
        For Each c As Control In {f.Button5, f.Button6, f.Button7, f.cmbAccounts, f.txtAmount, f.dtpMonth}
            c.Visible = True
        Next
        f.ListEmployees.SelectedItem = employee
        Return f
    End Function

    <Fact>
    Public Sub PayAmountReceiveAmountAndPaySalaryBookTheirTransactions()
        Using db As New TestDb
            ' Salary 500 plus allowances 50 gives the 550 that Pay Salary books to BankCash and
            ' writes into the monthly expenses.
            db.Exec("Update EmployeeManager Set Salary=500, Allowances=50 Where EmployeeCode=1")
            ' An expense dated today for this month and year, so it appears in the monthly report
            ' beside the salary row.
            db.Exec("Insert Into MonthlyExpenses Values(@p0, @p1, @p2, 'Electricity', 70)", Date.Now.Month, Date.Now.Year, TestDb.Day(Date.Now))
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           Dim f = OpenPayments(main, "Administrator")
                           f.cmbAccounts.SelectedItem = "PettyCash" : f.txtAmount.Text = "100"
                           ' Button5 pays 100 from PettyCash, Button6 receives 30 into BankCash,
                           ' and Button7 pays the salary, which is booked to BankCash as the
                           ' checks below show.
                           f.Button5.PerformClick()
                           f.cmbAccounts.SelectedItem = "BankCash" : f.txtAmount.Text = "30"
                           f.Button6.PerformClick()
                           f.Button7.PerformClick()
                           Assert.Equal({"Amount Paid to Employee.", "Amount received from Employee.", "Salary Paid."}, Said(d))
                           ' Expense Manager's rows and the salary share one table, which the monthly expense report reads.
                           main.BarButtonItem47.PerformClick()
                           Dim report = CType(Child(Of DevexGridReport)(main).GridControl1.DataSource, DataTable)
                           ' Amounts go through CDbl and the lines are sorted, so the check
                           ' depends neither on the amount's column type nor on row order.
                           Assert.Equal({"Electricity 70", "Monthly Salaries 550"}, report.Rows.Cast(Of DataRow)().Select(Function(r) r("Expense") & " " & CDbl(r("Amount"))).OrderBy(Function(s) s).ToArray())
                           CloseForms()
                       End Using
                   End Sub)
            ' Paying 100 puts the employee's balance at 100 and receiving 30 brings it to 70. The
            ' salary leaves it alone.
            Assert.Equal(70.0, CDbl(db.Scalar("Select Balance From EmployeeManager Where EmployeeCode=1")))
            Dim accounts = db.Fill("Select AccountName, AccountValue From Accounts").Rows.Cast(Of DataRow)().ToDictionary(Function(r) CStr(r(0)), Function(r) CDbl(r(1)))
            Assert.Equal(-100.0, accounts("PettyCash"))
            ' BankCash is +30 received and -550 salary. PettyCash is -100 paid, and Receivables is
            ' 100 - 30 = 70.
            Assert.Equal(30.0 - 550.0, accounts("BankCash"))
            Assert.Equal(70.0, accounts("Receivables"))
            Dim txns = db.Fill("Select TransID, Account, Source, DebitAmount, CreditAmount From Transactions Order By TransID, Account")
            ' Each payment is a pair of rows under one TransID, a debit on one account and a
            ' credit on the other, while the salary has a single row. Decimals are turned into
            ' Double text so the amounts compare without a fixed scale.
            Assert.Equal({"1 PettyCash Pay Employee 100 0", "1 Receivables Pay Employee 0 100", "2 BankCash Receive Employee 0 30", "2 Receivables Receive Employee 30 0", "3 BankCash Monthly Salaries 550 0"},
                         txns.Rows.Cast(Of DataRow)().Select(Function(r) String.Join(" ", r.ItemArray.Select(Function(v) If(TypeOf v Is Decimal, CDbl(v).ToString(), CStr(v))))).ToArray())
            Dim salary = db.Fill("Select [Month], [Year], ExpenseDate, Amount From MonthlyExpenses Where Expense='Monthly Salaries'").Rows(0)
            Assert.Equal({Date.Now.Month, Date.Now.Year}, {CInt(salary("Month")), CInt(salary("Year"))})
            Assert.Equal(Date.Today, CDate(salary("ExpenseDate")))
        End Using
    End Sub

    <Fact>
    Public Sub PayAndReceiveAmountSettlePayablesFirstAndNeedAnAccountAndAmount()
        Using db As New TestDb
            db.Exec("Update EmployeeManager Set Balance=-100 Where EmployeeCode=1")
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           Dim f = OpenPayments(main, "Administrator")
                           f.txtAmount.Text = "150"
                           ' No account is selected yet, so Pay is refused. Receive with an empty
                           ' amount is refused next, before either one books anything.
                           f.Button5.PerformClick()
                           f.cmbAccounts.SelectedItem = "PettyCash" : f.txtAmount.Text = ""
                           f.Button6.PerformClick()
                           ' Owed 100, paid 150: 100 settles Payables, 50 becomes a Receivable.
                           f.txtAmount.Text = "150"
                           f.Button5.PerformClick()
                           ' Owes 50, gives 80: 50 clears the Receivable, 30 becomes a Payable.
                           f.txtAmount.Text = "80"
                           f.Button6.PerformClick()
                           ' With no employee selected Pay Salary is refused, so no salary is
                           ' booked in this test.
                           f.ListEmployees.SelectedIndex = -1
                           f.Button7.PerformClick()
                           Assert.Equal({"Please select some account", "Please enter amount", "Amount Paid to Employee.", "Amount received from Employee.", "Please select some employee"},
                                        Said(d))
                           CloseForms()
                       End Using
                   End Sub)
            Dim accounts = db.Fill("Select AccountName, AccountValue From Accounts").Rows.Cast(Of DataRow)().ToDictionary(Function(r) CStr(r(0)), Function(r) CDbl(r(1)))
            ' PettyCash is -150 paid + 80 received = -70. Receivables gains 50 from the payment
            ' and loses 50 from the receipt, ending at 0.
            Assert.Equal({-70.0, 0.0, -100.0 + 30.0}, {accounts("PettyCash"), accounts("Receivables"), accounts("Payables")})
            ' The balance goes -100 + 150 - 80 = -30.
            Assert.Equal(-30.0, CDbl(db.Scalar("Select Balance From EmployeeManager Where EmployeeCode=1")))
        End Using
    End Sub

    <Fact>
    Public Sub OptionsAreSavedReadBackAndSwitchTheBusinessScreens()
        Using db As New TestDb
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           main.BarButtonItem27.PerformClick()
                           Dim f = Child(Of Options)(main)
                           ' A non-numeric expiry makes Button4 (save) refuse with the first
                           ' message. The corrected values are then saved in one press.
                           f.txtExpiryDays.Text = "soon"
                           f.Button4.PerformClick()
                           f.txtExpiryDays.Text = "45"
                           f.txtBusinessTitle.Text = "Corner's Shop"
                           f.txtAddressLine1.Text = "12 Main St"
                           f.txtAddressLine2.Text = "Lahore"
                           f.txtLicenseNo.Text = "LIC-9"
                           f.txtDiscount.Text = "5"
                           f.txtTerms.Text = "No returns"
                           f.rdGeneralStore.Checked = True
                           f.chkLoginScreen.Checked = True
                           f.chkTutorialShow.Checked = False
                           f.chkAlertsShow.Checked = False
                           f.Button4.PerformClick()
                           Assert.Equal({"Please enter numeric value for Expiry Days", "Options Updated."}, Said(d))
                           main.BarButtonItem10.PerformClick()
                           ' Right after saving General Store, the product and purchase buttons
                           ' open the general store's forms without the main form being reopened.
                           Assert.IsType(Of ProductsManager)(main.ActiveMdiChild)
                           main.BarButtonItem8.PerformClick()
                           Assert.IsType(Of PurchaseBill)(main.ActiveMdiChild)
                           ' Closing the first Options form and opening it again gives a new
                           ' instance. The values checked below are therefore loaded afresh, not
                           ' left over on the old form.
                           f.Close()
                           main.BarButtonItem27.PerformClick()
                           Dim g = Child(Of Options)(main)
                           Assert.NotSame(f, g)
                           Assert.Equal({"45", "Corner's Shop", "12 Main St", "Lahore", "LIC-9", "5", "No returns"},
                                        {g.txtExpiryDays.Text, g.txtBusinessTitle.Text, g.txtAddressLine1.Text, g.txtAddressLine2.Text, g.txtLicenseNo.Text, g.txtDiscount.Text, g.txtTerms.Text})
                           Assert.Equal({True, True, False, False}, {g.rdGeneralStore.Checked, g.chkLoginScreen.Checked, g.chkTutorialShow.Checked, g.chkAlertsShow.Checked})
                           CloseForms()
                       End Using
                   End Sub)
            ' The radio button is stored as the text "General Store" under BusinessCategory.
            Assert.Equal("General Store", db.Scalar("Select Value From Options Where Name='BusinessCategory'"))
        End Using
    End Sub

    <Fact>
    Public Sub TutorialAlertsAndLabelsFollowTheOptionsAtTheNextStart()
        Using db As New TestDb
            db.AddProduct(1, "Panadol", "10x1", 0)
            ' Sets a minimum pack level of 10 on the seeded product, which starts the program with
            ' the low-stock alert and the low-stock report.
            db.Exec("Update ProductsManager Set MinimumStockLevelPack=10")
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           Assert.True(Saw(d, "Low Stock Alert!!!") > 0)
                           Assert.Contains(main.MdiChildren, Function(c) TypeOf c Is HelpTutorial)
                           Assert.Contains(main.MdiChildren, Function(c) TypeOf c Is LowStockReport)
                           Assert.False(main.RibbonPageGroupPrintLabels.Visible)
                           main.BarButtonItem27.PerformClick()
                           Dim f = Child(Of Options)(main)
                           f.rdGeneralStore.Checked = True
                           f.chkTutorialShow.Checked = False
                           f.chkAlertsShow.Checked = False
                           f.Button4.PerformClick()
                           ' Seen is cleared, so the check after reopening sees only what the
                           ' second start shows.
                           d.Seen.Clear()
                           ' Opening the main form again applies the saved options: no tutorial or
                           ' low-stock windows, no alert, and the label-printing group shown for
                           ' the general store.
                           main = OpenMain()
                           Assert.Empty(main.MdiChildren)
                           Assert.DoesNotContain(d.Seen, Function(s) s.Contains("Alert"))
                           Assert.True(main.RibbonPageGroupPrintLabels.Visible)
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub BackupHoldsWhatTheProgramWroteAndRestoreBringsItBack()
        Using db As New TestDb
            ' The Save As dialog is given the name without an extension and the Open dialog the
            ' full copy.sdf path, so the backup has to write copy.sdf from the bare name.
            Dim copy = Path.Combine(db.Folder, "copy.sdf")
            ' Reading this customer fails part-way (a NULL address), leaving the screen's reader open.
            db.Exec("Insert Into Customers (Code, Name, Address) Values (9, 'Old Customer', NULL)")
            Ui.Run(Sub()
                       Using d As New Dialogs(Function(f) f.Text = "Save As" AndAlso FillFileDialog(f, Path.Combine(db.Folder, "copy")) OrElse
                                                          f.Text = "Open" AndAlso FillFileDialog(f, copy))
                           Dim main = OpenMain()
                           main.BarButtonItem11.PerformClick()
                           Dim c = Child(Of CustomersManager)(main)
                           ' Reset and Add below have to work while the reader from this failed
                           ' read is still open.
                           c.ListCustomers.SelectedItem = "Old Customer"
                           c.btnReset.PerformClick()
                           c.txtName.Text = "Ali Traders"
                           c.btnAdd.PerformClick()
                           ' The backup is taken after the first new customer and before the
                           ' second. Restoring the copy then drops the second one, as the last
                           ' check shows.
                           main.BarButtonItemBackupDatabase.PerformClick()
                           c.btnReset.PerformClick()
                           c.txtName.Text = "Late Customer"
                           c.btnAdd.PerformClick()
                           main.BarButtonItemRestoreDatabase.PerformClick()
                           ' Skip(1) leaves out the first recorded window. Apart from the Customer
                           ' Added messages, the Save As and Open dialogs must be the only windows
                           ' shown, in that order.
                           Assert.Equal({"Save As: ", "Open: "}, d.Seen.Skip(1).Where(Function(s) Not s.EndsWith(": Customer Added")).ToArray())
                           CloseForms()
                       End Using
                   End Sub)
            ' Opens the copy directly through DBConn to show that the backup file itself holds the
            ' customer added before it, under the next code, 10.
            Dim held = New DBConn("Data Source=" & copy)
            held.Open()
            Assert.Equal("Ali Traders", held.ExecuteScalar("Select Name From Customers Where Code=10"))
            held.Close()
            Assert.Equal("Old Customer|Ali Traders", Rows(db, "Select Name From Customers Order By Code"))
        End Using
    End Sub
End Class
