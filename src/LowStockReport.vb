''' <summary>
''' Lists active products whose stock, counted in whole packs, is below a limit, and exports that
''' list to an Excel file. LoadReport, run on load and by Button3, compares each product with its
''' own minimum pack level, while Button2 compares every product with a typed threshold. Both
''' rebuild the shared dsReport and bind its "Products" table to the grid. Button1 exports dsReport,
''' so it writes whichever query ran last.
''' </summary>
Public Class LowStockReport
    ''' <summary>
    ''' Replaced by each query before filling, so an export never mixes rows from two runs.
    ''' </summary>
    Dim dsReport As DSRevenue
    Private Sub LowStockReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadReport()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim sfdMain As New SaveFileDialog
        sfdMain.Filter = "Excel Files (*.xls)|*.xls|All files (*.*)|*.*"
        sfdMain.AddExtension = True
        sfdMain.RestoreDirectory = True
        sfdMain.Title = "Where do you want to save the Report?"
        sfdMain.ShowHelp = True
        sfdMain.OverwritePrompt = True
        sfdMain.ShowDialog()
        ' Cancelling the dialog leaves FileName empty, which the next check turns into an early
        ' exit.
        Dim FileName = sfdMain.FileName()
        If FileName Is Nothing Or FileName = "" Then
            Exit Sub
        End If
        Dim whereClause As String = ""
        Try
            ' Exports the whole dataset filled by the last query, not just what the grid shows.
            Excel.ExcelSummary.ExportToExcel_Fast(dsReport, FileName)
            MsgBox("Export Done!")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The check runs before CDbl is used in the SQL below, so text that is not a number never
        ' reaches that conversion.
        If IsNumeric(txtLowThreshold.Text) = False Then
            ShowMessageToast(Me, "Please enter value in correct numeric format", JellyEntityFormSimple.ToastPosition.CurrentMousePosition, JellyEntityFormSimple.ToastIcon.Information)
            txtLowThreshold.Focus()
            Exit Sub
        End If
        Me.Cursor = LoadingCursor
        Dim dbReport As New DBConn
        Dim strSQL As String = ""
        dsReport = New DSRevenue
        ' Same pack conversion as LoadReport, but compared with the typed value instead of each
        ' product's own minimum. CDbl reads the typed value in the current culture and Str writes
        ' the number with '.' as decimal separator, whatever the culture.
        strSQL = "Select Code as [Product Code], Name as [Product Name], Packs AS [Current Stock (Pack)] from (select *, Case When CurrentStockLoose <= 0 then 0 else (CurrentStockLoose/(cast(substring(packquantity,1,charindex('x',packquantity)-1) as int) * cast(substring(packquantity,charindex('x',packquantity)+1, len(packquantity)-charindex('x',packquantity)) as int))) end as Packs from ProductsManager ) P Where IsActive=1 And Packs < " & Str(CDbl(txtLowThreshold.Text)) & " and MinimumStockLevelPack <> -1"

        ' Rows are sorted by loose units, not by the computed pack count.
        strSQL = strSQL & " Order By CurrentStockLoose asc "
        Try
            dbReport.Open()
            dbReport.FillDataSet(dsReport, "Products", strSQL)
            ' Unbinding first makes the grid drop the old table's columns before the new one is
            ' bound.
            If DataGridView1.DataSource IsNot Nothing Then
                DataGridView1.DataSource = Nothing
            End If
            DataGridView1.DataSource = dsReport.Tables("Products")
            ' Widths are set by position, so they depend on the three columns keeping the order of
            ' the SELECT.
            DataGridView1.Columns(0).Width = 100
            DataGridView1.Columns(1).Width = 300
            DataGridView1.Columns(2).Width = 150

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs even when the fill fails, so the connection is closed and the cursor reset in
            ' every case.
            dbReport.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Sub LoadReport()
        Me.Cursor = LoadingCursor
        Dim dbReport As New DBConn
        Dim strSQL As String = ""
        dsReport = New DSRevenue
        ' With PackQuantity "10x12", the text before and after 'x' gives 10*12 = 120 units per
        ' pack, so 300 loose units is 300/120 packs. Stock at or below 0 counts as 0 packs. A
        ' minimum of -1 keeps the product out of the report.
        strSQL = "Select Code as [Product Code], Name as [Product Name], Packs AS [Current Stock (Pack)] from (select *, Case When CurrentStockLoose <= 0 then 0 else (CurrentStockLoose/(cast(substring(packquantity,1,charindex('x',packquantity)-1) as int) * cast(substring(packquantity,charindex('x',packquantity)+1, len(packquantity)-charindex('x',packquantity)) as int))) end as Packs from ProductsManager ) P Where IsActive=1 And Packs < MinimumStockLevelPack and MinimumStockLevelPack <> -1"

        strSQL = strSQL & " Order By CurrentStockLoose asc "
        Try
            dbReport.Open()
            dbReport.FillDataSet(dsReport, "Products", strSQL)
            If DataGridView1.DataSource IsNot Nothing Then
                DataGridView1.DataSource = Nothing
            End If
            DataGridView1.DataSource = dsReport.Tables("Products")
            DataGridView1.Columns(0).Width = 100
            DataGridView1.Columns(1).Width = 300
            DataGridView1.Columns(2).Width = 150

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dbReport.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Returns to each product's own minimum and drops any typed threshold.
        LoadReport()
    End Sub
End Class
