''' <summary>
''' Keeps a list of company names in step with the Companies table. On load it reads every name into
''' a sorted list box; one button inserts the typed name, another deletes the selected one, and a
''' third closes the form. Each handler creates its own DBConn, opens it, and closes it in Finally,
''' so no connection is held between clicks. Database errors are shown in a message box instead of
''' being raised.
''' </summary>
Public Class Companies

    ''' <summary>
    ''' Clears the prompt text only when it is still the exact placeholder, so any name the user has
    ''' typed is kept on refocus.
    ''' </summary>
    Private Sub txtCategory_GotFocus(sender As Object, e As System.EventArgs) Handles txtCompany.GotFocus
        If txtCompany.Text = "<Type here new company>" Then
            txtCompany.Text = ""
        End If
    End Sub

    Private Sub ProductCategories_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim obJ As DBConn
        lstCompanies.Items.Clear()
        ' With Sorted on, names added later by Button2 still land in alphabetical order.
        lstCompanies.Sorted = True
        obJ = New DBConn
        Try
            obJ.Open()
            Dim r As System.Data.SqlServerCe.SqlCeDataReader
            r = obJ.ExecuteReader("Select Company From Companies Order By Company")
            ' Read returns False once rows run out, so an empty table leaves the list empty.
            Do Until r.Read = False
                lstCompanies.Items.Add(r.Item("Company"))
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
            If txtCompany.Text <> String.Empty Then
                obJ.Open()
                obJ.ExecuteNonQuery(cmd.GetCommand_Companies_Insert(txtCompany.Text), True)
                ' The name is added to the list only after the insert returns; if the insert
                ' throws, Catch skips this line.
                lstCompanies.Items.Add(txtCompany.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            obJ.Close()
        End Try
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        ' A SelectedIndex of -1 means nothing is selected, so no delete is sent.
        If lstCompanies.SelectedIndex > -1 Then
            Dim obJ As DBConn
            obJ = New DBConn
            Try
                obJ.Open()
                ' The selected item's text is the value passed to build the delete command.
                obJ.ExecuteNonQuery(cmd.GetCommand_Companies_Delete(CStr(lstCompanies.SelectedItem)), True)
                lstCompanies.Items.Remove(lstCompanies.SelectedItem)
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
