''' <summary>
''' Keeps the Units table and the lstUnits list in step. On load the list is cleared and refilled
''' from the table through a DBConn reader; the list is sorted, so units added later also fall into
''' order. Button2 inserts the txtUnit text, skipping empty text, and Button3 deletes the selected
''' unit, doing nothing when none is selected. Each action opens its own DBConn, changes the list
''' only after the command returns, and closes the connection in Finally. An exception shows in a
''' message box, and a failed insert or delete leaves the list untouched. Focusing txtUnit clears
''' its placeholder prompt, and Button1 closes the form.
''' </summary>
Public Class Units

    Private Sub txtCategory_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUnit.GotFocus
        If txtUnit.Text = "<Type here new unit>" Then
            txtUnit.Text = ""
        End If
    End Sub

    Private Sub ProductCategories_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lstUnits.Items.Clear()
        lstUnits.Sorted = True
        Dim DBConn As New DBConn

        Try
            DBConn.Open()
            Dim dtr As SqlServerCe.SqlCeDataReader = DBConn.ExecuteReader("Select Unit From Units Order By Unit")
            While dtr.Read
                lstUnits.Items.Add(dtr("Unit"))
            End While
            dtr.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim DBConn As New DBConn
        Try
            If txtUnit.Text <> String.Empty Then
                DBConn.Open()
                DBConn.ExecuteNonQuery(cmd.GetCommand_Units_Insert(txtUnit.Text), True)
                lstUnits.Items.Add(txtUnit.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If lstUnits.SelectedIndex > -1 Then
            Dim DBConn As New DBConn
            Try
                DBConn.Open()
                DBConn.ExecuteNonQuery(cmd.GetCommand_Units_Delete(CStr(lstUnits.SelectedItem)), True)
                lstUnits.Items.Remove(lstUnits.SelectedItem)
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                DBConn.Close()
            End Try
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
