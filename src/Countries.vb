''' <summary>
''' Keeps a list of country names in step with the Countries table. Loading fills a sorted list box
''' from the table. One button inserts the typed country, another deletes the selected one, and a
''' third closes the form. Each click opens a fresh DBConn and closes it in Finally. Any exception
''' ends up in a message box.
''' </summary>
Public Class Countries

    Private Sub txtCountry_GotFocus(sender As Object, e As System.EventArgs) Handles txtCountry.GotFocus
        ' Only the exact placeholder is cleared on focus; other typed text stays.
        If txtCountry.Text = "<Type here new country>" Then
            txtCountry.Text = ""
        End If
    End Sub

    Private Sub ProductCategories_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim obJ As DBConn
        lstCountries.Items.Clear()
        ' Sorting is turned on before rows arrive, and it also places countries added later.
        lstCountries.Sorted = True
        obJ = New DBConn
        Try
            obJ.Open()
            Dim r As System.Data.SqlServerCe.SqlCeDataReader
            r = obJ.ExecuteReader("Select Country From Countries Order By Country")
            ' The loop stops when Read reports no more rows, leaving the list empty for an empty
            ' table.
            Do Until r.Read = False
                lstCountries.Items.Add(r.Item("Country"))
            Loop
            r.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            obJ.Close()
        End Try
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim obJ As DBConn
        obJ = New DBConn
        Try
            ' Blank text skips the insert entirely.
            If txtCountry.Text <> String.Empty Then
                obJ.Open()
                obJ.ExecuteNonQuery(cmd.GetCommand_Country_Insert(txtCountry.Text), True)
                ' This line runs only if the insert did not throw, so a failed insert adds nothing
                ' to the list.
                lstCountries.Items.Add(txtCountry.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            obJ.Close()
        End Try
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        ' Nothing happens unless an entry is selected; -1 means no selection.
        If lstCountries.SelectedIndex > -1 Then
            Dim obJ As DBConn
            obJ = New DBConn
            Try
                obJ.Open()
                ' The delete is keyed on the selected country's text, and the entry leaves the
                ' list only after the delete returns.
                obJ.ExecuteNonQuery(cmd.GetCommand_Country_Delete(CStr(lstCountries.SelectedItem)), True)
                lstCountries.Items.Remove(lstCountries.SelectedItem)
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                obJ.Close()
            End Try
        End If
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
