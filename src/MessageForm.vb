Public Class MessageForm
    Public Message As String
    Public Title As String
    ''' <summary>
    ''' The public fields are read only once, on Load, so set them before showing the form.
    ''' </summary>
    Private Sub MessageForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Label1.Text = Message
        Me.Text = Title

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
