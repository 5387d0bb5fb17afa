''' <summary>
''' Declares the report class XtraReportSalesInvoice, which adds no members or handlers.
''' </summary>
Public Class XtraReportSalesInvoice

End Class
