Imports System.Data.SqlServerCe

' The tests share the program's globals (connection string, forms), so they run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A fresh database for one test: a temporary folder holding Melderex.sdf, made the program's current
''' database (CompactDatabasePath, ConnectionString), created by SqlCeEngine and filled from Melderex.sql
''' (copied beside the program) in one DBConn command.
''' </summary>
Public Class TestDb
    Implements IDisposable

    Public ReadOnly Folder As String
    Public ReadOnly ConnString As String

    Public Sub New()
        Folder = Path.Combine(Path.GetTempPath(), "melderex-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        ConnString = "Data Source=" & Path.Combine(Folder, "Melderex.sdf")
        CompactDatabasePath = Path.Combine(Folder, "Melderex.sdf")
        ConnectionString = ConnString
        Dim engine As New SqlCeEngine(ConnString)
        engine.CreateDatabase()
        Dim db = Open()
        Try
            db.ExecuteNonQuery(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Melderex.sql")))
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>An open DBConn on the program's current database, made as the program makes them.</summary>
    Public Function Open() As DBConn
        Dim db As New DBConn
        db.Open()
        Return db
    End Function

    ''' <summary>Runs a fixture statement whose values are bound as @p0, @p1, ...</summary>
    Public Sub Exec(sql As String, ParamArray values() As Object)
        Dim db = Open()
        Try
            For i = 0 To values.Length - 1
                db.AddParameter("@p" & i, values(i))
            Next
            db.ExecuteNonQuery(sql)
        Finally
            db.Close()
        End Try
    End Sub

    Public Function Scalar(sql As String) As Object
        Dim db = Open()
        Try
            Return db.ExecuteScalar(sql)
        Finally
            db.Close()
        End Try
    End Function

    Public Function Fill(sql As String, Optional tableName As String = "Data") As DataTable
        Dim ds As New DataSet
        Dim db = Open()
        Try
            db.FillDataSet(ds, tableName, sql)
        Finally
            db.Close()
        End Try
        Return ds.Tables(tableName)
    End Function

    ' Fixture rows, written in the shapes the program's own inserts write (dates as yyyy-MM-dd HH:mm:ss).
    Public Sub AddProduct(code As Long, name As String, packQuantity As String, stockLoose As Long, Optional lastPurchasePriceLoose As Double = 0)
        Exec("Insert Into ProductsManager (Code, Name, Company, Category, PackQuantity, CurrentStockLoose, LastPurchasePriceLoose, Specification, Description, IsActive, MinimumStockLevelPack, Expires) " &
             "Values (@p0, @p1, 'General', 'General', @p2, @p3, @p4, 'Tablet', 'A1', 1, -1, 1)", code, name, packQuantity, stockLoose, lastPurchasePriceLoose)
    End Sub

    Public Sub AddSale(saleID As Long, saleDate As Date, total As Double, paid As Double, Optional customerCode As String = "", Optional discount As Double = 0)
        Exec("Insert Into Sales (SaleID, SubTotal, Discount, TotalAmount, PaidAmount, SaleDate, CustomerCode) Values (@p0, @p1, @p2, @p3, @p4, @p5, @p6)",
             saleID, total + discount, discount, total, paid, Stamp(saleDate), customerCode)
    End Sub

    Public Sub AddSaleLine(saleID As Long, rowID As Integer, productCode As Long, quantity As Integer, amount As Double, investment As Double)
        Exec("Insert Into SalesDetail (SaleID, RowID, ProductCode, Type, RetailPrice, Quantity, Discount, Amount, Investment, Profit, BatchNo) " &
             "Values (@p0, @p1, @p2, 'Loose', @p3, @p4, 0, @p5, @p6, @p7, '')", saleID, rowID, productCode, amount / quantity, quantity, amount, investment, amount - investment)
    End Sub

    Public Sub AddCustomer(code As Long, name As String, Optional balance As Double = 0)
        Exec("Insert Into Customers (Code, Name, Balance, IsActive) Values (@p0, @p1, @p2, 1)", code, name, balance)
    End Sub

    Public Sub AddSupplier(code As Long, name As String, Optional balance As Double = 0)
        Exec("Insert Into Suppliers (Code, Name, Balance, IsActive) Values (@p0, @p1, @p2, 1)", code, name, balance)
    End Sub

    ''' <summary>The program's CStandardDateTime.</summary>
    Public Shared Function Stamp(d As Date) As String
        Return d.ToString("yyyy-MM-dd HH:mm:ss")
    End Function

    ''' <summary>The program's CStandardDate.</summary>
    Public Shared Function Day(d As Date) As String
        Return d.ToString("yyyy-MM-dd")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Directory.Delete(Folder, True)
        Catch
        End Try
    End Sub
End Class
