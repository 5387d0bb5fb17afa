''' <summary>
''' Sets the MonthlyExpenseTypes table name and its insert and delete command delegates on
''' construction.
''' </summary>
Public Class MonthlyExpenseTypes

    Public Sub New()
        InitializeComponent()
        TableName = "MonthlyExpenseTypes"
        InsertCommand = AddressOf cmd.GetCommand_MonthlyExpenseTypes_Insert
        DeleteCommand = AddressOf cmd.GetCommand_MonthlyExpenseTypes_Delete
    End Sub
End Class
