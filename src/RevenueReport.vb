''' <summary>
''' Revenue reporting form whose handlers query sales between the start and end date pickers and
''' fill a DSRevenue data set: one row per sale, or totals per week, month or year. The week, month
''' and year queries total a per-sale subquery that is identical to the per-sale query. Every query
''' handler shows the loading cursor, builds the SQL, opens a DBConn, fills one table, and closes
''' the connection and restores the cursor in Finally. The last handler asks for a file, runs the
''' per-sale query into a plain DataSet and exports it to Excel.
''' </summary>
Public Class RevenueReport

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Cursor = LoadingCursor
        Dim dsrRevenue As DSRevenue = New DSRevenue, dbc As New DBConn, SQL As String = ""
        ' The join repeats each sale's header row once per detail line, so Max takes SubTotal,
        ' Discount and TotalAmount once per sale. Investment and Profit are summed over the detail
        ' lines, and the discount is subtracted once. For example, detail profits of 30 and 20
        ' with a discount of 5 give a Profit of 45.
        SQL &= "Select NS.SaleID, SaleDate, Max(NS.SubTotal) As SubTotal, Max(NS.Discount) As Discount, Max(NS.TotalAmount) As TotalAmount, SUM(NSD.Investment) AS Investment, SUM(NSD.Profit)-Max(NS.Discount) AS Profit "
        SQL &= "From [Sales] NS Inner Join [SalesDetail] NSD ON NS.SaleID=NSD.SaleID "
        ' The end bound is the day after the end date and is exclusive, so sales at any time on
        ' the end date are included. For example, a range of 1 to 3 March becomes >= 1 March and <
        ' 4 March.
        SQL &= "Where SaleDate >= '" & CStandardDate(dtpStartDate.Value) & "' And SaleDate < '" & CStandardDate(dtpEndDate.Value.AddDays(1)) & "' "
        SQL &= "Group By NS.SaleID, SaleDate "
        SQL &= "Order By NS.SaleID, SaleDate "
        Try
            dbc.Open()
            dbc.FillDataSet(dsrRevenue, "Revenue", SQL)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The connection is closed and the cursor restored even when the query fails.
            dbc.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Cursor = LoadingCursor
        Dim dsrRevenue As DSRevenue = New DSRevenue, dbc As New DBConn, SQL As String = ""
        ' With DATEFIRST set to 1, Monday is weekday 1, so the label expressions below run from
        ' Monday to Sunday. For a Wednesday, DATEPART returns 3, so the start is 2 days back
        ' (Monday) and the end is 4 days ahead (Sunday).
        SQL &= "SET DATEFIRST 1 "
        ' Style 120 starts with yyyy-mm-dd, and left 10 keeps only the date. The label reads
        ' "Monday --- Sunday", and sorting on it is chronological because the text begins with the
        ' year.
        SQL &= "Select left(convert(nvarchar, DATEADD(dd, -(DATEPART(dw, SaleDate)-1), SaleDate), 120),10) + ' --- ' + left(convert(nvarchar, DATEADD(dd, 7-(DATEPART(dw, SaleDate)), SaleDate), 120),10) as DateName, SUM(S.SubTotal) As SubTotal, SUM(S.Discount) As Discount, SUM(S.TotalAmount) As TotalAmount, SUM(S.Investment) AS Investment, SUM(S.Profit) AS Profit  "
        SQL &= "From (Select NS.SaleID, SaleDate, Max(NS.SubTotal) As SubTotal, Max(NS.Discount) As Discount, Max(NS.TotalAmount) As TotalAmount, SUM(NSD.Investment) AS Investment, SUM(NSD.Profit)-Max(NS.Discount) AS Profit From [Sales] NS Inner Join [SalesDetail] NSD ON NS.SaleID=NSD.SaleID "
        SQL &= "Where SaleDate >= '" & CStandardDate(dtpStartDate.Value) & "' And SaleDate < '" & CStandardDate(dtpEndDate.Value.AddDays(1)) & "' "
        SQL &= "Group By NS.SaleID, SaleDate) S "
        ' The full expression is repeated because a column alias cannot be used in GROUP BY.
        SQL &= "Group By left(convert(nvarchar, DATEADD(dd, -(DATEPART(dw, SaleDate)-1), SaleDate), 120),10) + ' --- ' + left(convert(nvarchar, DATEADD(dd, 7-(DATEPART(dw, SaleDate)), SaleDate), 120),10) "
        SQL &= "Order By DateName "
        Try
            dbc.Open()
            dbc.FillDataSet(dsrRevenue, "WMY", SQL)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dbc.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Cursor = LoadingCursor
        Dim dsrRevenue As DSRevenue = New DSRevenue, dbc As New DBConn, SQL As String = ""
        SQL &= "Select datename(month,SaleDate)+'-'+datename(year,SaleDate) as DateName, SUM(S.SubTotal) As SubTotal, SUM(S.Discount) As Discount, SUM(S.TotalAmount) As TotalAmount, SUM(S.Investment) AS Investment, SUM(S.Profit) AS Profit  "
        SQL &= "From (Select NS.SaleID, SaleDate, Max(NS.SubTotal) As SubTotal, Max(NS.Discount) As Discount, Max(NS.TotalAmount) As TotalAmount, SUM(NSD.Investment) AS Investment, SUM(NSD.Profit)-Max(NS.Discount) AS Profit From [Sales] NS Inner Join [SalesDetail] NSD ON NS.SaleID=NSD.SaleID "
        SQL &= "Where SaleDate >= '" & CStandardDate(dtpStartDate.Value) & "' And SaleDate < '" & CStandardDate(dtpEndDate.Value.AddDays(1)) & "' "
        SQL &= "Group By NS.SaleID, SaleDate) S "
        ' The grouping includes the month number so that the Order By can sort by calendar month.
        ' Sorting on the label alone would order months alphabetically.
        SQL &= "Group By datename(year,SaleDate), datepart(month,SaleDate), datename(month,SaleDate)+'-'+datename(year,SaleDate) "
        SQL &= "Order By datename(year,SaleDate), datepart(month,SaleDate) "
        Try
            dbc.Open()
            ' The week, month and year reports all fill the same "WMY" table.
            dbc.FillDataSet(dsrRevenue, "WMY", SQL)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dbc.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Cursor = LoadingCursor
        Dim dsrRevenue As DSRevenue = New DSRevenue, dbc As New DBConn, SQL As String = ""
        SQL &= "Select datename(year,SaleDate) as DateName, SUM(S.SubTotal) As SubTotal, SUM(S.Discount) As Discount, SUM(S.TotalAmount) As TotalAmount, SUM(S.Investment) AS Investment, SUM(S.Profit) AS Profit   "
        SQL &= "From (Select NS.SaleID, SaleDate, Max(NS.SubTotal) As SubTotal, Max(NS.Discount) As Discount, Max(NS.TotalAmount) As TotalAmount, SUM(NSD.Investment) AS Investment, SUM(NSD.Profit)-Max(NS.Discount) AS Profit From [Sales] NS Inner Join [SalesDetail] NSD ON NS.SaleID=NSD.SaleID "
        SQL &= "Where SaleDate >= '" & CStandardDate(dtpStartDate.Value) & "' And SaleDate < '" & CStandardDate(dtpEndDate.Value.AddDays(1)) & "' "
        SQL &= "Group By NS.SaleID, SaleDate) S "
        ' This produces one row per calendar year in the range.
        SQL &= "Group By datename(year,SaleDate) "
        SQL &= "Order By DateName "
        Try
            dbc.Open()
            dbc.FillDataSet(dsrRevenue, "WMY", SQL)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dbc.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim saveD As New SaveFileDialog(), path As String
        saveD.Filter = "Excel Files (*.xls)|*.xls|All files (*.*)|*.*"
        saveD.AddExtension = True
        saveD.RestoreDirectory = True
        saveD.Title = "Where do you want to save the Report?"
        saveD.ShowHelp = True
        saveD.OverwritePrompt = True
        saveD.ShowDialog()
        path = saveD.FileName
        ' If the dialog is cancelled, FileName stays empty, so the handler returns without
        ' querying.
        If path Is Nothing Or path = "" Then
            Return
        End If

        ' This is the same per-sale query as the first handler, but it fills an untyped DataSet
        ' that is then passed to the exporter.
        Dim dsRevenue As New DataSet(), dbc As New DBConn, SQL As String = ""
        SQL &= "Select NS.SaleID, SaleDate, Max(NS.SubTotal) As SubTotal, Max(NS.Discount) As Discount, Max(NS.TotalAmount) As TotalAmount, SUM(NSD.Investment) AS Investment, SUM(NSD.Profit)-Max(NS.Discount) AS Profit "
        SQL &= "From [Sales] NS Inner Join [SalesDetail] NSD ON NS.SaleID=NSD.SaleID "
        SQL &= "Where SaleDate >= '" & CStandardDate(dtpStartDate.Value) & "' And SaleDate < '" & CStandardDate(dtpEndDate.Value.AddDays(1)) & "' "
        SQL &= "Group By NS.SaleID, SaleDate "
        SQL &= "Order By NS.SaleID, SaleDate "
        Try
            dbc.Open()
            dbc.FillDataSet(dsRevenue, "Revenue", SQL)
        Catch ex As Exception
            MsgBox(ex.Message)
            ' When the query fails, the Finally block still closes the connection before the
            ' return, and no export is attempted.
            Return
        Finally
            dbc.Close()
        End Try

        Try
            ' Export errors are shown in a message box, and "Export Done!" appears only when the
            ' call returns normally.
            Excel.ExcelSummary.ExportToExcel_Fast(dsRevenue, path)
            MsgBox("Export Done!")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
