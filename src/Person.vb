''' <summary>
''' A row of the sample list MDIMain builds in InitGrid: first name, last name and an optional
''' comment.
''' </summary>
Public Class Person

    Public Sub New(FirstName As String, LastName As String, Optional Comments As String = "")
        Me.FirstName = FirstName
        Me.LastName = LastName
        Me.Comments = Comments
    End Sub

    Public Property FirstName As String
    Public Property LastName As String
    Public Property Comments As String
End Class
