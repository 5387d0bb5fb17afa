' Maintains the Designations table through a sorted list box: on load it reads every designation
' into the list, and the add and delete buttons each run one statement and then mirror it in the
' list. Each handler opens its own DBConn, reports any exception in a message box and closes the
' connection in Finally. The list box is changed only after the database call returns without
' error, so a failed insert or delete leaves the list as it was.
Imports System.Data.SqlServerCe

Public Class Designations


    Private Sub txtDesignation_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesignation.GotFocus
        ' Only the exact prompt text is cleared, so anything the user has already typed survives
        ' later focus changes.
        If txtDesignation.Text = "<Type here new designation>" Then
            txtDesignation.Text = ""
        End If
    End Sub


    Private Sub ProductDesignations_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lstDesignations.Items.Clear()
        ' With Sorted on, the list box keeps its own order, so a name added later still lands in
        ' alphabetical position without a reload.
        lstDesignations.Sorted = True
        Dim db As New DBConn
        Try
            db.Open()
            Dim Reader As SqlCeDataReader = db.ExecuteReader("Select Designation From Designations Order By Designation")
            While Reader.Read
                lstDesignations.Items.Add(Reader("Designation"))
            End While
            Reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim db As New DBConn
        Try
            db.Open()
            db.ExecuteNonQuery(cmd.GetCommand_Designations_Insert(txtDesignation.Text), True)
            ' This line is reached only if ExecuteNonQuery did not throw.
            lstDesignations.Items.Add(txtDesignation.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' A SelectedIndex of -1 means nothing is selected, and then the button does nothing.
        If lstDesignations.SelectedIndex > -1 Then
            Dim db As New DBConn
            Try
                db.Open()
                db.ExecuteNonQuery(cmd.GetCommand_Designations_Delete(lstDesignations.SelectedItem), True)
                lstDesignations.Items.Remove(lstDesignations.SelectedItem)
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                db.Close()
            End Try
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
