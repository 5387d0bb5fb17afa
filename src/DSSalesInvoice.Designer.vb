Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true)>  _
Partial Public Class DSSalesInvoice
    Inherits Global.System.Data.DataSet
    
    Private tableTotals As TotalsDataTable
    
    Private tableProducts As ProductsDataTable
    
    Private tableOptions As OptionsDataTable
    
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    Public ReadOnly Property Totals() As TotalsDataTable
        Get
            Return Me.tableTotals
        End Get
    End Property
    
    Public ReadOnly Property Products() As ProductsDataTable
        Get
            Return Me.tableProducts
        End Get
    End Property
    
    Public ReadOnly Property Options() As OptionsDataTable
        Get
            Return Me.tableOptions
        End Get
    End Property
    
    Private Sub InitClass()
        Me.DataSetName = "DSSalesInvoice"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DSSalesInvoice.xsd"
        Me.EnforceConstraints = true
        Me.tableTotals = New TotalsDataTable()
        MyBase.Tables.Add(Me.tableTotals)
        Me.tableProducts = New ProductsDataTable()
        MyBase.Tables.Add(Me.tableProducts)
        Me.tableOptions = New OptionsDataTable()
        MyBase.Tables.Add(Me.tableOptions)
    End Sub
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class TotalsDataTable
        Inherits Global.System.Data.TypedTableBase(Of TotalsRow)
        
        Public Sub New()
            MyBase.New
            Me.TableName = "Totals"
            Me.Columns.Add(New Global.System.Data.DataColumn("SaleID", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("SubTotal", GetType(Double), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Discount", GetType(Double), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("TotalAmount", GetType(Double), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("PaidAmount", GetType(Double), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Customer", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Balance", GetType(Double), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        Public Overloads Function AddTotalsRow(ByVal SaleID As String, ByVal SubTotal As Double, ByVal Discount As Double, ByVal TotalAmount As Double, ByVal PaidAmount As Double, ByVal Customer As String, ByVal Balance As Double) As TotalsRow
            Dim rowTotalsRow As TotalsRow = CType(Me.NewRow,TotalsRow)
            rowTotalsRow.ItemArray = New Object() {SaleID, SubTotal, Discount, TotalAmount, PaidAmount, Customer, Balance}
            Me.Rows.Add(rowTotalsRow)
            Return rowTotalsRow
        End Function
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TotalsRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TotalsRow)
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class ProductsDataTable
        Inherits Global.System.Data.TypedTableBase(Of ProductsRow)
        
        Public Sub New()
            MyBase.New
            Me.TableName = "Products"
            Me.Columns.Add(New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Quantity", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("RetailPrice", GetType(Double), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Discount", GetType(Double), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("LineTotal", GetType(Double), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        Public Overloads Function AddProductsRow(ByVal Name As String, ByVal Quantity As Integer, ByVal RetailPrice As Double, ByVal Discount As Double, ByVal LineTotal As Double) As ProductsRow
            Dim rowProductsRow As ProductsRow = CType(Me.NewRow,ProductsRow)
            rowProductsRow.ItemArray = New Object() {Name, Quantity, RetailPrice, Discount, LineTotal}
            Me.Rows.Add(rowProductsRow)
            Return rowProductsRow
        End Function
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ProductsRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ProductsRow)
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class OptionsDataTable
        Inherits Global.System.Data.TypedTableBase(Of OptionsRow)
        
        Public Sub New()
            MyBase.New
            Me.TableName = "Options"
            Me.Columns.Add(New Global.System.Data.DataColumn("BusinessTitle", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("AddressLine1", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("AddressLine2", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("LicenseNo", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            Me.Columns.Add(New Global.System.Data.DataColumn("Terms", GetType(String), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        Public Overloads Function AddOptionsRow(ByVal BusinessTitle As String, ByVal AddressLine1 As String, ByVal AddressLine2 As String, ByVal LicenseNo As String, ByVal Terms As String) As OptionsRow
            Dim rowOptionsRow As OptionsRow = CType(Me.NewRow,OptionsRow)
            rowOptionsRow.ItemArray = New Object() {BusinessTitle, AddressLine1, AddressLine2, LicenseNo, Terms}
            Me.Rows.Add(rowOptionsRow)
            Return rowOptionsRow
        End Function
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New OptionsRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(OptionsRow)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class TotalsRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class ProductsRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class OptionsRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
