''' <summary>
''' Binds the inherited list editor to the DailyExpenseTypes table and its insert and delete command
''' builders.
''' </summary>
Public Class DailyExpenseTypes

    Public Sub New()
        InitializeComponent()
        TableName = "DailyExpenseTypes"
        InsertCommand = AddressOf cmd.GetCommand_DailyExpenseTypes_Insert
        DeleteCommand = AddressOf cmd.GetCommand_DailyExpenseTypes_Delete
    End Sub
End Class
