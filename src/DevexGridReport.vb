' Shows the result of a caller-supplied query in a DevExpress grid and can export it to an Excel
' file. Query and Title must be set before the form loads, because Load uses them to set the
' caption and fill the grid. The refresh button runs the same fill again.
Imports Excel
Imports Excel.ExcelSummary
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports DevExpress.XtraGrid


Public Class DevexGridReport
    Public Query As String
    Public Title As String
    ''' <summary>
    ''' The same DataSet is passed to FillDevexGrid and later to the export, so the export writes
    ''' whatever the last fill left in it.
    ''' </summary>
    Dim dsReport As New DataSet
    Private Sub DevexGridReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Title
        FillGrid()
    End Sub

    Sub FillGrid()
        Dim db As New DBConn
        Try
            FillDevexGrid(Me.GridControl1, Me.GridView, Query, False, dsReport)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim dlgSave As New SaveFileDialog
        Dim ReportFileName As String
        dlgSave.Filter = "Excel Files (*.xls)|*.xls|All files (*.*)|*.*"
        dlgSave.AddExtension = True
        dlgSave.RestoreDirectory = True
        dlgSave.Title = "Where do you want to save the Report?"
        dlgSave.ShowHelp = True
        dlgSave.OverwritePrompt = True
        dlgSave.ShowDialog()
        ReportFileName = dlgSave.FileName
        ' A cancelled dialog leaves FileName empty, so this branch skips the export and shows no
        ' message.
        If ReportFileName Is Nothing Or ReportFileName = "" Then

        Else
            ExportToExcel_Fast(dsReport, ReportFileName)
            MsgBox("Export Done!")
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        FillGrid()
    End Sub
End Class
