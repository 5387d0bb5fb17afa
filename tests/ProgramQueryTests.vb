''' <summary>
''' The program's own queries, copied from the code, each carrying T-SQL that the database has to
''' understand (survey sql.md §3), run through DBConn on rows the test wrote.
''' </summary>
Public Class ProgramQueryTests

    <Fact>
    Public Sub ExpiryAlertAndReportUseGetdatePlusDays()
        Using t As New TestDb
            t.AddProduct(1, "Panadol", "2X5", 30)
            Dim today = Now
            For Each b In {New With {.No = "B1", .Stock = 10, .Days = 10}, New With {.No = "B2", .Stock = 20, .Days = 60}, New With {.No = "B3", .Stock = 0, .Days = 5}}
                t.Exec("Insert Into ExpiryManager (ProductCode, BatchNo, Stock, ExpiryDate) Values (@p0, @p1, @p2, @p3)", 1, b.No, b.Stock, TestDb.Stamp(today.AddDays(b.Days)))
            Next

            Dim dbCon = t.Open()
            ' mdlGeneral.CheckForExpiry
            Dim ExpiryDays As String = dbCon.ExecuteScalar("Select Value From Options Where Name='ExpiryDays'")
            Dim sQuery = ""
            sQuery &= "select Count(*) from ExpiryManager Where ExpiryDate < (getdate()+" & ExpiryDays & ") and stock > 0 "
            Dim count As Integer = dbCon.ExecuteScalar(sQuery)
            dbCon.Close()
            Assert.Equal("30", ExpiryDays)
            Assert.Equal(1, count)

            ' ExpiryReport
            Dim Delay As String = ExpiryDays
            Dim SQL = ""
            SQL = SQL & "select ProductCode, Name, BatchNo, " & _
                       "Case When Stock <= 0 then 0 else (Cast(Stock as real)/" & _
                       "(cast(substring(packquantity,1,charindex('x',packquantity)-1) as int) *" & _
                       " cast(substring(packquantity,charindex('x',packquantity)+1, len(packquantity)-charindex('x',packquantity)) as int))) end as [Stock (Packs)], " & _
                       "replace(convert(nvarchar(50), ExpiryDate, 106),' ', '-') as ExpiryDate " & _
                       "from ExpiryManager X Inner Join " & _
                       "ProductsManager P " & _
                       "ON P.Code=X.ProductCode Where ExpiryDate < (getdate()+" & Val(Delay).ToString(Globalization.CultureInfo.InvariantCulture) & ") and stock > 0 "
            SQL = SQL & " order by ExpiryDate, [Stock (Packs)] "
            Dim rows = t.Fill(SQL, "Expiry").Rows
            Assert.Equal(1, rows.Count)
            Assert.Equal("B1", rows(0)("BatchNo"))
            Assert.Equal(1.0, CDbl(rows(0)("Stock (Packs)")))
            Assert.Equal(today.AddDays(10).ToString("dd-MMM-yyyy", Globalization.CultureInfo.InvariantCulture), rows(0)("ExpiryDate"))
        End Using
    End Sub

    <Fact>
    Public Sub SalesRegisterFormatsDatesWithConvert106And108()
        Using t As New TestDb
            t.AddCustomer(1, "Ali")
            t.AddSale(1, #3/5/2024 2:03:07 PM#, 500, 500)
            t.AddSale(2, #3/6/2024 9:15:00 AM#, 300, 300, "1")
            t.AddSale(3, #3/6/2024 10:00:00 AM#, 200, 0, "1")
            t.AddSale(4, #3/9/2024 10:00:00 AM#, 100, 100)
            Dim fromDate = #3/5/2024#, toDate = #3/8/2024#

            ' SalesRegister.vb, the closed bills of all customers.
            Dim Query = "Select Replace(convert(nvarchar(20), A.SaleDate, 106), ' ', '-')+' '+convert(nvarchar, cast(A.SaleDate as datetime), 108) As SaleDate, A.SaleID, B.Name As Customer, Cast(A.TotalAmount AS Money) As TotalAmount From [Sales] A LEFT JOIN Customers B ON A.CustomerCode=B.Code"
            Query = Query & " Where abs(A.PaidAmount - A.TotalAmount) < 0.5 And A.SaleDate >= '" & TestDb.Day(fromDate) & "' And A.SaleDate < '" & TestDb.Day(toDate.AddDays(1)) & "' "
            Query = Query & " ORDER BY A.SaleDate, A.SaleID"
            Dim rows = t.Fill(Query, "ClosedBills").Rows

            Assert.Equal(2, rows.Count)
            Assert.Equal("05-Mar-2024 14:03:07", rows(0)("SaleDate"))
            Assert.Equal(1L, CLng(rows(0)("SaleID")))
            Assert.Same(DBNull.Value, rows(0)("Customer"))
            Assert.Equal("06-Mar-2024 09:15:00", rows(1)("SaleDate"))
            Assert.Equal("Ali", rows(1)("Customer"))
            Assert.Equal(300D, CDec(rows(1)("TotalAmount")))
        End Using
    End Sub

    <Fact>
    Public Sub MonthlyRevenueGroupsByDatenameWithExpenses()
        Using t As New TestDb
            t.AddProduct(1, "Panadol", "1X1", 100)
            t.AddSale(1, #3/5/2024 10:00:00 AM#, 100, 100)
            t.AddSaleLine(1, 1, 1, 10, 100, 60)
            t.AddSale(2, #3/20/2024 4:00:00 PM#, 50, 50)
            t.AddSaleLine(2, 1, 1, 5, 50, 30)
            t.AddSale(3, #4/2/2024 11:00:00 AM#, 70, 70)
            t.AddSaleLine(3, 1, 1, 7, 70, 42)
            ' BillExpenses.vb, the daily and monthly expense inserts.
            Dim dbCon = t.Open()
            dbCon.ExecuteNonQuery("Insert Into DailyExpenses Values('" + TestDb.Day(#3/5/2024#) + "','" + "Transport Charges" + "'," + "15" + ")")
            dbCon.ExecuteNonQuery("Insert Into MonthlyExpenses Values(" + "3" + "," + "2024" + ",'" + TestDb.Day(#3/31/2024#) + "','" + "Electricity" + "'," + "25" + ")")
            dbCon.Close()

            ' MDIMain.2.vb, Monthly Revenue Report.
            Dim strQuery = ""
            strQuery &= "Select DateName, SubTotal, Discount, TotalAmount, Investment, (case when Expense.expense is null then 0 else Expense.expense end) + (case when MonthlyExpense.Expense is null then 0 else Monthlyexpense.Expense end) Expense, Profit-((case when Expense.expense is null then 0 else Expense.expense end) + (case when MonthlyExpense.Expense is null then 0 else Monthlyexpense.Expense end)) as NetProfit, TotalAmount-((case when Expense.expense is null then 0 else Expense.expense end) + (case when MonthlyExpense.Expense is null then 0 else Monthlyexpense.Expense end)) as NetCash From "
            strQuery &= "("
            strQuery &= "Select datepart(month,SaleDate) Month, datename(year,SaleDate) Year, datename(month,SaleDate)+'-'+datename(year,SaleDate) as DateName, SUM(SubTotal) SubTotal, SUM(Discount) As Discount, SUM(TotalAmount) As TotalAmount, SUM(Investment) AS Investment, SUM(Profit) AS Profit From ("
            strQuery &= "Select NS.SaleID, SaleDate, Max(NS.SubTotal) As SubTotal, Max(NS.Discount) As Discount, Max(NS.TotalAmount) As TotalAmount, SUM(NSD.Investment) AS Investment, SUM(NSD.Profit)-Max(NS.Discount) AS Profit "
            strQuery &= "From [Sales] NS Inner Join [SalesDetail] NSD ON NS.SaleID=NSD.SaleID "
            strQuery &= "Group By NS.SaleID, SaleDate "
            strQuery &= ") T Group By datename(year,SaleDate), datepart(month,SaleDate), datename(month,SaleDate)+'-'+datename(year,SaleDate) "
            strQuery &= ") Revenue Left Join "
            strQuery &= "("
            strQuery &= "Select datepart(month,ExpenseDate) Month, datename(year,ExpenseDate) Year, SUM(Amount) as Expense from DailyExpenses "
            strQuery &= "Group By datepart(month,ExpenseDate), datename(year,ExpenseDate)"
            strQuery &= ") Expense on Expense.Month=Revenue.Month and Expense.Year=Revenue.Year Left Join "
            strQuery &= "("
            strQuery &= "Select Month, [Year], SUM(Amount) as Expense "
            strQuery &= "from MonthlyExpenses "
            strQuery &= "Group By Month, [Year]"
            strQuery &= ") MonthlyExpense ON MonthlyExpense.Month=Revenue.Month and MonthlyExpense.Year=Revenue.Year"
            Dim rows = t.Fill(strQuery).Rows.Cast(Of DataRow).ToDictionary(Function(r) CStr(r("DateName")))

            Assert.Equal({"April-2024", "March-2024"}, rows.Keys.OrderBy(Function(k) k).ToArray())
            Dim march = rows("March-2024")
            Assert.Equal(150.0, CDbl(march("TotalAmount")))
            Assert.Equal(90.0, CDbl(march("Investment")))
            Assert.Equal(40.0, CDbl(march("Expense")))
            Assert.Equal(20.0, CDbl(march("NetProfit")))
            Assert.Equal(110.0, CDbl(march("NetCash")))
            Assert.Equal(0.0, CDbl(rows("April-2024")("Expense")))
        End Using
    End Sub

    <Fact>
    Public Sub ViewAccountsSumsBalancesWithOneArgumentIsnull()
        Using t As New TestDb
            Dim payables = "Select case when ISNULL(SUM(-1*Balance))=1 then 0 else SUM(-1*Balance) end AS Payables From (Select Balance From Suppliers Union All Select Balance From Customers) T Where Balance < 0"
            Dim receivables = "Select case when ISNULL(SUM(Balance))=1 then 0 else SUM(Balance) end AS Receivables From (Select Balance From Suppliers Union All Select Balance From Customers) T Where Balance > 0"
            Assert.Equal(0.0, CDbl(t.Scalar(payables)))
            Assert.Equal(0.0, CDbl(t.Scalar(receivables)))

            t.AddCustomer(1, "Ali", 150)
            t.AddCustomer(2, "Bilal", -20)
            t.AddSupplier(1, "Getz", -200)
            Assert.Equal(220.0, CDbl(t.Scalar(payables)))
            Assert.Equal(150.0, CDbl(t.Scalar(receivables)))
        End Using
    End Sub

    <Fact>
    Public Sub ProductReferenceCheckUsesTop1()
        Using t As New TestDb
            t.AddProduct(7, "Panadol", "1X1", 0)
            t.AddProduct(8, "Brufen", "1X1", 0)
            t.Exec("Insert Into PurchaseBillDetail (POID, RowID, ProductCode, Quantity, RetailPrice, TradePrice, FixedDiscount, ExtraDiscount, Amount, Type, BatchNo) Values (1, 1, @p0, 10, 5, 4, 0, 0, 40, 'Loose', '')", "7")

            ' ProductsManager.HasReferences
            Dim HasReferences = Function(Name As String) As Boolean
                                    Dim conn = t.Open()
                                    Try
                                        Dim code As String = conn.ExecuteScalar("Select TOP 1 Code From ProductsManager Where Name='" & Replace(Name, "'", "''") & "'")
                                        If conn.ExecuteScalar("Select Top 1 ProductCode From PurchaseBillDetail Where ProductCode='" & code & "'") IsNot Nothing Then Return True
                                        Return False
                                    Finally
                                        conn.Close()
                                    End Try
                                End Function
            Assert.True(HasReferences("Panadol"))
            Assert.False(HasReferences("Brufen"))
        End Using
    End Sub

    <Fact>
    Public Sub WeeklyRevenueRunsMondayToSundayWithSetDatefirst()
        Using t As New TestDb
            t.AddProduct(1, "Panadol", "1X1", 100)
            t.AddSale(1, #3/6/2024 10:00:00 AM#, 100, 100)   ' Wednesday
            t.AddSaleLine(1, 1, 1, 10, 100, 60)
            t.AddSale(2, #3/10/2024 8:00:00 PM#, 200, 200)   ' Sunday, same week
            t.AddSaleLine(2, 1, 1, 20, 200, 120)
            t.AddSale(3, #3/11/2024 9:00:00 AM#, 70, 70)     ' Monday, next week
            t.AddSaleLine(3, 1, 1, 7, 70, 42)
            Dim dtpStartDate = #3/1/2024#, dtpEndDate = #3/31/2024#

            ' RevenueReport.vb, weekly revenue.
            Dim SQL = ""
            SQL &= "SET DATEFIRST 1 "
            SQL &= "Select left(convert(nvarchar, DATEADD(dd, -(DATEPART(dw, SaleDate)-1), SaleDate), 120),10) + ' --- ' + left(convert(nvarchar, DATEADD(dd, 7-(DATEPART(dw, SaleDate)), SaleDate), 120),10) as DateName, Max(NS.SubTotal) As SubTotal, Max(NS.Discount) As Discount, Max(NS.TotalAmount) As TotalAmount, SUM(NSD.Investment) AS Investment, SUM(NSD.Profit)-Max(NS.Discount) AS Profit  "
            SQL &= "From [Sales] NS Inner Join [SalesDetail] NSD ON NS.SaleID=NSD.SaleID "
            SQL &= "Where SaleDate >= '" & TestDb.Day(dtpStartDate) & "' And SaleDate < '" & TestDb.Day(dtpEndDate.AddDays(1)) & "' "
            SQL &= "Group By left(convert(nvarchar, DATEADD(dd, -(DATEPART(dw, SaleDate)-1), SaleDate), 120),10) + ' --- ' + left(convert(nvarchar, DATEADD(dd, 7-(DATEPART(dw, SaleDate)), SaleDate), 120),10) "
            SQL &= "Order By DateName "
            Dim rows = t.Fill(SQL, "WMY").Rows

            Assert.Equal(2, rows.Count)
            Assert.Equal("2024-03-04 --- 2024-03-10", rows(0)("DateName"))
            Assert.Equal(180.0, CDbl(rows(0)("Investment")))
            Assert.Equal("2024-03-11 --- 2024-03-17", rows(1)("DateName"))
            Assert.Equal(28.0, CDbl(rows(1)("Profit")))
        End Using
    End Sub

    <Fact>
    Public Sub FindItemSearchesWithLikeAndCountsPacksAsReal()
        Using t As New TestDb
            t.AddProduct(7, "Panadol", "10X2", 50)
            t.AddProduct(12, "Panadol Extra", "1X1", 0)
            t.AddProduct(71, "Brufen", "1X1", 3)

            ' FindItem.PopulateDatasSet, without batches.
            Dim FindQuery = Function(SearchString As String, rbName As Boolean) As DataTable
                                Dim query = "select " & _
                                        "Code, " & _
                                        "Name, " & _
                                        "Specification AS Formulation, " & _
                                        "Description as Shelf, " & _
                                        "Company, " & _
                                        "Case When CurrentStockLoose <= 0 then 0 else (Cast(CurrentStockLoose as real)/(cast(substring(packquantity,1,charindex('x',packquantity)-1) as int) * cast(substring(packquantity,charindex('x',packquantity)+1, len(packquantity)-charindex('x',packquantity)) as int))) end as [Stock (Packs)], " & _
                                        "'' as BatchNo " & _
                                        "From ProductsManager " & _
                                        "Where IsActive = 1 "
                                If rbName Then
                                    query &= " And Name like '" & SearchString & "%' "
                                    query &= "Order by Name"
                                Else
                                    query &= " And Code like '" & SearchString & "%' "
                                    query &= "Order by Code"
                                End If
                                Return t.Fill(query, "Record")
                            End Function

            Dim byName = FindQuery("Pan", True).Rows
            Assert.Equal(2, byName.Count)
            Assert.Equal("Panadol", byName(0)("Name"))
            Assert.Equal(2.5, CDbl(byName(0)("Stock (Packs)")))
            Assert.Equal("Tablet", byName(0)("Formulation"))
            Assert.Equal(0.0, CDbl(byName(1)("Stock (Packs)")))

            Dim byCode = FindQuery("7", False).Rows
            Assert.Equal({7L, 71L}, byCode.Cast(Of DataRow).Select(Function(r) CLng(r("Code"))).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub MonthlyExpenseReportJoinsStringsWithPlus()
        Using t As New TestDb
            Dim dbCon = t.Open()
            ' BillExpenses.vb, the monthly expense insert.
            dbCon.ExecuteNonQuery("Insert Into MonthlyExpenses Values(" + "3" + "," + "2024" + ",'" + TestDb.Day(#3/31/2024#) + "','" + "Electricity" + "'," + "25.5" + ")")
            dbCon.ExecuteNonQuery("Insert Into MonthlyExpenses Values(" + "5" + "," + "2024" + ",'" + TestDb.Day(#5/31/2024#) + "','" + "Telephone" + "'," + "10" + ")")
            dbCon.Close()
            Dim dtpStartMonth = #1/1/2024#, dtpEndMonth = #4/30/2024#

            ' ExpenseReport.vb, monthly expenses.
            Dim SQL As String = ""
            SQL = SQL & "Select DateName(month, '2000-' + cast([Month] as nvarchar)+'-01') As [Month], [Year], Expense, Amount "
            SQL = SQL & "from MonthlyExpenses "
            SQL = SQL & "Where" & vbTab & " Cast(Cast([Year] as nvarchar)+'-' + Cast([Month] AS nvarchar)+'-01' AS datetime) Between Cast(Cast(" & dtpStartMonth.Year.ToString & " as nvarchar)+'-' + cast(" & dtpStartMonth.Month.ToString() & " as nvarchar)+'-01' as datetime) And Cast(Cast(" & dtpEndMonth.Year.ToString & " as nvarchar)+'-' + cast(" & dtpEndMonth.Month.ToString() & " as nvarchar)+'-01' as datetime)"
            SQL = SQL & " Order By [Month], [Year]"
            Dim rows = t.Fill(SQL, "Expenses").Rows

            Assert.Equal(1, rows.Count)
            Assert.Equal("March", rows(0)("Month"))
            Assert.Equal(2024, CInt(rows(0)("Year")))
            Assert.Equal("Electricity", rows(0)("Expense"))
            Assert.Equal(25.5D, CDec(rows(0)("Amount")))
        End Using
    End Sub

    <Fact>
    Public Sub SalesGraphReadsTheNewsaleViews()
        Using t As New TestDb
            t.AddProduct(1, "Panadol", "1X1", 100, lastPurchasePriceLoose:=4)
            t.AddSale(1, #3/5/2024 10:00:00 AM#, 20, 20)
            t.AddSaleLine(1, 1, 1, 3, 20, 12)
            t.AddSale(2, #3/7/2024 10:00:00 AM#, 10, 10)
            t.AddSaleLine(2, 1, 1, 1, 10, 4)
            Dim dtpStartDate = #3/1/2024#, dtpEndDate = #3/31/2024#

            ' SalesGraph.vb
            Dim SQL As String = ""
            SQL &= "Select" & vbTab & "Cast(left(convert(nvarchar,SaleDate,120), 10) as datetime) as [Date], SUM(TotalAmount) as Revenue, SUM(LastPurchasePrice*Quantity) as Investment, SUM(TotalAmount)-SUM(LastPurchasePrice*Quantity) as Profit "
            SQL &= "From" & vbTab & "newsale n inner join newsaledetail nd on n.saleid=nd.saleid inner join productsmanager pm on nd.productcode=pm.code "
            SQL &= "Where SaleDate >= '" & TestDb.Day(dtpStartDate) & "' And SaleDate < '" & TestDb.Day(dtpEndDate.AddDays(1)) & "' "
            SQL &= "Group By Cast(left(convert(nvarchar,SaleDate,120), 10) as datetime)"
            SQL &= "Order By Cast(left(convert(nvarchar,SaleDate,120), 10) as datetime)"
            Dim table = t.Fill(SQL, "Revenue")

            Assert.Equal(2, table.Rows.Count)
            Assert.Equal(GetType(DateTime), table.Columns("Date").DataType)
            Assert.Equal(#3/5/2024#, CDate(table.Rows(0)("Date")))
            Assert.Equal(20.0, CDbl(table.Rows(0)("Revenue")))
            Assert.Equal(12.0, CDbl(table.Rows(0)("Investment")))
            Assert.Equal(8.0, CDbl(table.Rows(0)("Profit")))
            Assert.Equal(#3/7/2024#, CDate(table.Rows(1)("Date")))
        End Using
    End Sub
End Class
