' Finds in-stock batches that expire within a configured number of days, shows them in a grid when
' the form loads, and writes the same rows to an Excel file on request. The form-level dataset is
' filled by the Load handler and later read by the export button, so an export only carries data
' after a successful load. ExcelSummary.ExportToExcel_Fast does the file writing.
Imports Excel

Public Class ExpiryReport
    ''' <summary>
    ''' Shared between the Load handler, which fills the Expiry table, and the export button, which
    ''' hands it to the Excel writer.
    ''' </summary>
    Dim dsReport As New System.Data.DataSet
    Private Sub ExpiryReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Cursor = LoadingCursor
        Dim DB As New DBConn
        Dim SQL As String = ""
        Try
            DB.Open()
            ' Val turns the stored option into a number, giving 0 for text that does not start
            ' with digits. Invariant formatting keeps a dot as the decimal separator inside the
            ' SQL.
            Dim Delay As String = DB.ExecuteScalar("Select Value From Options Where Name='ExpiryDays'")

            ' Pack quantity is read as 'AxB' and stock is divided by A*B. For example, '10x3' with
            ' stock 60 gives 2 packs. Style 106 with spaces replaced renders the expiry as
            ' dd-Mon-yyyy, and getdate()+N looks N days ahead.
            SQL = SQL & "select ProductCode, Name, BatchNo, " & _
                       "Case When Stock <= 0 then 0 else (Cast(Stock as real)/" & _
                       "(cast(substring(packquantity,1,charindex('x',packquantity)-1) as int) *" & _
                       " cast(substring(packquantity,charindex('x',packquantity)+1, len(packquantity)-charindex('x',packquantity)) as int))) end as [Stock (Packs)], " & _
                       "replace(convert(nvarchar(50), ExpiryDate, 106),' ', '-') as ExpiryDate " & _
                       "from ExpiryManager X Inner Join " & _
                       "ProductsManager P " & _
                       "ON P.Code=X.ProductCode Where ExpiryDate < (getdate()+" & Val(Delay).ToString(Globalization.CultureInfo.InvariantCulture) & ") and stock > 0 "
            ' Soonest expiry comes first, then smaller pack counts within the same date.
            SQL = SQL & " order by X.ExpiryDate, [Stock (Packs)] "
            DB.FillDataSet(dsReport, "Expiry", SQL)
            DataGridView1.DataSource = dsReport.Tables("Expiry")

            ' Widths are set by position, so they depend on the five-column order of the select
            ' list above.
            DataGridView1.Columns(0).Width = 100
            DataGridView1.Columns(1).Width = 200
            DataGridView1.Columns(2).Width = 100
            DataGridView1.Columns(3).Width = 100
            DataGridView1.Columns(4).Width = 100
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DB.Close()
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim saveDialog As New SaveFileDialog ' create the dialog object
        saveDialog.Filter = "Excel Files (*.xls)|*.xls|All files (*.*)|*.*" ' only the named filters will be available in the dialog
        saveDialog.AddExtension = True
        saveDialog.RestoreDirectory = True
        saveDialog.Title = "Where do you want to save the Report?"
        saveDialog.ShowHelp = True
        saveDialog.OverwritePrompt = True
        saveDialog.ShowDialog()
        Dim strFileName = saveDialog.FileName()

        ' A cancelled dialog leaves the file name empty, so nothing is exported.
        If strFileName Is Nothing Or strFileName = "" Then
            Exit Sub
        Else
            ExcelSummary.ExportToExcel_Fast(dsReport, strFileName)
            MsgBox("Export Done!")
        End If
    End Sub
End Class
