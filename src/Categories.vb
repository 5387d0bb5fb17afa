''' <summary>
''' Binds the inherited list editor to the Categories table and its insert and delete command
''' builders.
''' </summary>
Public Class Categories

    Public Sub New()
        InitializeComponent()
        TableName = "Categories"
        InsertCommand = AddressOf cmd.GetCommand_Categories_Insert
        DeleteCommand = AddressOf cmd.GetCommand_Categories_Delete
    End Sub
End Class
