''' <summary>
''' Says where the items of a combo box column come from: the combo of column
''' PopulateForColumnName is filled with the values of DBColumnName in table DBTableName.
''' </summary>
Public Class ComboDBInfo

    Public Sub New(PopulateForColumnName As String, DBTableName As String, DBColumnName As String)
        Me.PopulateForColumnName = PopulateForColumnName
        Me.DBTableName = DBTableName
        Me.DBColumnName = DBColumnName
    End Sub

    Public PopulateForColumnName As String
    Public DBTableName As String
    Public DBColumnName As String
End Class
