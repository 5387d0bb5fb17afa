''' <summary>
''' Says where the rows of a lookup column come from: the lookup of column PopulateForColumnName
''' stores ValueMember and shows DisplayMember, both read from table DBTableName.
''' </summary>
Public Class LookupEditDBInfo

    Public Sub New(PopulateForColumnName As String, DBTableName As String, ValueMember As String, DisplayMember As String)
        Me.PopulateForColumnName = PopulateForColumnName
        Me.DBTableName = DBTableName
        Me.ValueMember = ValueMember
        Me.DisplayMember = DisplayMember
    End Sub

    Public PopulateForColumnName As String
    Public DBTableName As String
    Public ValueMember As String
    Public DisplayMember As String
End Class
