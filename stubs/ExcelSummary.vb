' Stands in for Excel.ExcelSummary, an outside library that exports a DataSet to an Excel file.
' Writes a real .xls (BIFF8) through NPOI's HSSFWorkbook: one sheet per table, a header row of
' column names, then one row per data row.
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Namespace Excel

    Public NotInheritable Class ExcelSummary

        Public Shared Sub ExportToExcel_Fast(dataSet As DataSet, fileName As String)
            Dim book As New HSSFWorkbook()
            Dim dateStyle = book.CreateCellStyle()
            dateStyle.DataFormat = book.CreateDataFormat().GetFormat("dd-mmm-yyyy hh:mm:ss")
            For Each table As DataTable In dataSet.Tables
                Dim name = String.Concat(table.TableName.Select(Function(c) If("[]:*?/\".Contains(c), "_"c, c)))
                If name = "" Then name = "Sheet"
                If name.Length > 31 Then name = name.Substring(0, 31)
                Dim unique = name, n = 1
                While book.GetSheet(unique) IsNot Nothing
                    n += 1 : unique = Left(name, 28) & "_" & n
                End While
                Dim sheet = book.CreateSheet(unique)
                Dim header = sheet.CreateRow(0)
                For c = 0 To table.Columns.Count - 1
                    header.CreateCell(c).SetCellValue(table.Columns(c).ColumnName)
                Next
                For r = 0 To table.Rows.Count - 1
                    Dim row = sheet.CreateRow(r + 1)
                    For c = 0 To table.Columns.Count - 1
                        Dim v = table.Rows(r)(c)
                        If v Is DBNull.Value Then Continue For
                        Dim cell = row.CreateCell(c)
                        If TypeOf v Is Date Then
                            cell.SetCellValue(CDate(v)) : cell.CellStyle = dateStyle
                        ElseIf TypeOf v Is Boolean Then
                            cell.SetCellValue(CBool(v))
                        ElseIf TypeOf v Is Byte OrElse TypeOf v Is Short OrElse TypeOf v Is Integer OrElse TypeOf v Is Long OrElse
                               TypeOf v Is Single OrElse TypeOf v Is Double OrElse TypeOf v Is Decimal Then
                            cell.SetCellValue(Convert.ToDouble(v))
                        Else
                            cell.SetCellValue(Convert.ToString(v))
                        End If
                    Next
                Next
            Next
            Using fs As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                book.Write(fs)
            End Using
        End Sub

    End Class

End Namespace
