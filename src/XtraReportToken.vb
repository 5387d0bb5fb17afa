''' <summary>
''' Declares the report class XtraReportToken, which adds no members or event handlers.
''' </summary>
Public Class XtraReportToken

End Class
