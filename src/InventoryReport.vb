''' <summary>
''' Loads every ProductsManager row, ordered by Code, into the Products table of a form-level
''' dataset and shows it in the grid. The button then writes that same dataset to an Excel file the
''' user picks, so the export holds whatever the load filled in.
''' </summary>
Public Class InventoryReport
  Dim dsReport As New DSRevenue

  Private Sub LowStockReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    Me.Cursor = LoadingCursor

    Dim dbConn As New DBConn
    Dim Sql As String = ""

    Sql &= "Select * from ProductsManager "

    Sql &= " Order By Code "

    Try
      dbConn.Open()
      dbConn.FillDataSet(dsReport, "Products", Sql)

      Me.DataGridView1.DataSource = dsReport.Tables("Products")

      ' These widths assume the query returns at least three columns; fewer would throw here, and
      ' the Catch below reports it.
      Me.DataGridView1.Columns(0).Width = 100
      Me.DataGridView1.Columns(1).Width = 300
      Me.DataGridView1.Columns(2).Width = 150
    Catch ex As Exception
      MsgBox(ex.Message)
    Finally
      ' Runs on success and failure alike, so the connection closes and the cursor resets either
      ' way.
      dbConn.Close()
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
    Dim SaveFile As New SaveFileDialog
    SaveFile.Filter = ("Excel Files (*.xls)|*.xls" & ("|" & "All files (*.*)|*.*"))
    SaveFile.AddExtension = True
    SaveFile.RestoreDirectory = True
    SaveFile.Title = "Where do you want to save the Report?"
    SaveFile.ShowHelp = True
    SaveFile.OverwritePrompt = True
    SaveFile.ShowDialog()
    Dim fic As String = SaveFile.FileName

    ' Cancelling the dialog leaves FileName empty, so nothing is exported.
    If fic Is Nothing Or fic = "" Then
      Exit Sub
    End If

    Dim result As String = ""

    Try
      Excel.ExcelSummary.ExportToExcel_Fast(dsReport, fic)
      MsgBox("Export Done!")

    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub
End Class
