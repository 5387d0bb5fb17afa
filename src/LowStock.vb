''' <summary>
''' Opens the low-stock report as a child of the main MDI window, with a loading cursor while it
''' opens.
''' </summary>
Public Class LowStock

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Cursor = LoadingCursor
        LowStockReport.MdiParent = MDIMain
        LowStockReport.Show()
        LowStockReport.Activate()
        Me.Cursor = Cursors.Default
    End Sub

End Class
