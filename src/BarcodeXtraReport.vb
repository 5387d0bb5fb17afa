' Fills a barcode label report just before printing, copying caller-set field values into its text
' and barcode controls.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting.BarCode
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views

Public Class BarcodeXtraReport

    ''' <summary>
    ''' Set these before printing starts, because the BeforePrint handler reads them then.
    ''' </summary>
    Public Label As String = ""
    Public BarcodeData As String = ""
    Public ColorSize As String = ""
    Public Price As String = ""
    Public Copies As Integer = 1

    Private Sub XtraReport1_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
        ' The barcode encodes BarcodeData as given, with no computed check digit added.
        Me.BarCodeControl1.Symbology.CalcCheckSum = False
        Me.txtLabel.Text = Label
        Me.txtColorSize.Text = ColorSize
        Me.txtPrice.Text = "Rs. " + Price
        Me.BarCodeControl1.Text = BarcodeData
    End Sub

End Class
