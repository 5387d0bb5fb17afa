' Wraps one SQL Server Compact connection so callers can run text queries or prebuilt commands
' against it, optionally inside one transaction. A shared command carries plain query strings and
' the parameters added through AddParameter. Overloads that take a command attach it to the same
' connection and, while one is active, to the current transaction. Open must come before
' BeginTransaction and the Execute methods, followed by CommitTransaction or RollbackTransaction,
' then Close.
Imports System.Data.SqlServerCe
Public Class DBConn

    Public Conn As SqlCeConnection
    ''' <summary>
    ''' Shared by every string overload, so its parameters and transaction persist across calls
    ''' until ClearParameters or a commit or rollback resets them.
    ''' </summary>
    Private Cmd As SqlCeCommand
    Private Trans As SqlCeTransaction
    ''' <summary>
    ''' Tells the command overloads whether to attach Trans. Only BeginTransaction sets it; commit
    ''' and rollback clear it.
    ''' </summary>
    Private TransStarted As Boolean
    Private mDatabaseName As String
    Public strDatabase As String = ""
    Public Sub New()
        Conn = New SqlCeConnection
        Conn.ConnectionString = ConnectionString
        Cmd = New SqlCeCommand
        Cmd.Connection = Conn
        TransStarted = False
    End Sub
    Public Sub New(ByVal ConnectionString As String)
        Conn = New SqlCeConnection
        Conn.ConnectionString = ConnectionString
        Cmd = New SqlCeCommand
        Cmd.Connection = Conn
        TransStarted = False
    End Sub
    ReadOnly Property GetDatabaseName() As String
        Get
            ' Concatenating with "" turns a Nothing field into an empty string.
            Return mDatabaseName & ""
        End Get
    End Property

    Public Sub AddParameter(ByVal ParamterName As String, ByVal ParameterValue As Object)
        Cmd.Parameters.AddWithValue(ParamterName, ParameterValue)
    End Sub
    Public Sub ClearParameters()
        Cmd.Parameters.Clear()
    End Sub
    ReadOnly Property TransactionStarted() As Boolean
        Get
            Return TransStarted
        End Get
    End Property
    Public Sub Open()
        ' SqlCeConnection.Open throws on an already open connection, so this check lets callers
        ' call Open repeatedly.
        If Conn.State = ConnectionState.Open Then Exit Sub
        Conn.Open()
    End Sub
    Public Sub Close()
        If Conn.State = ConnectionState.Closed Then Exit Sub
        Conn.Close()
    End Sub
    Public Sub BeginTransaction()
        ' The connection must already be open. Binding Trans to Cmd makes the string overloads run
        ' inside the transaction as well.
        Trans = Conn.BeginTransaction()
        Cmd.Transaction = Trans
        TransStarted = True
    End Sub
    Public Sub CommitTransaction()
        Trans.Commit()
        ' Detaches only Cmd; commands passed in earlier still hold their Transaction reference.
        Cmd.Transaction = Nothing
        TransStarted = False
    End Sub
    Public Sub RollbackTransaction()
        ' Errors are swallowed, as callers roll back from their own Catch, also before a
        ' transaction began. If Rollback throws, the transaction state is still cleared.
        Try
            Trans.Rollback()
            Cmd.Transaction = Nothing
            TransStarted = False
        Catch ex As Exception
            Cmd.Transaction = Nothing
            TransStarted = False
        End Try
    End Sub
    Public Function ExecuteNonQuery(ByVal Query As String) As Integer
        Cmd.CommandText = Query
        Cmd.CommandTimeout = 0
        ' Returns the number of rows affected, e.g. 3 for an UPDATE matching three rows.
        Return Cmd.ExecuteNonQuery
    End Function
    Public Function ExecuteNonQuery(ByVal Command As SqlCeCommand, Optional ByVal ClearParameters As Boolean = True) As Integer
        Command.Connection = Conn
        Command.CommandTimeout = 0
        If TransStarted Then Command.Transaction = Trans
        ExecuteNonQuery = Command.ExecuteNonQuery
        ' By default the parameters are cleared after running, so the caller can refill the same
        ' command; passing False keeps them for another run.
        If ClearParameters Then Command.Parameters.Clear()
    End Function

    Public Function ExecuteNonQuery(ByVal Command_Sql As System.Data.SqlClient.SqlCommand, Optional ByVal ClearParameters As Boolean = True) As Integer
        ' Only the text and the name/value pairs are copied into a new SqlCeCommand, so parameter
        ' types, sizes and directions from the SqlClient command are not carried over.
        Dim Command As New SqlCeCommand
        Command.CommandType = CommandType.Text
        Command.CommandText = Command_Sql.CommandText
        ' The builders' parameters (@MRN, @Document) go along with the text.
        For Each P As System.Data.SqlClient.SqlParameter In Command_Sql.Parameters
            Command.Parameters.AddWithValue(P.ParameterName, P.Value)
        Next
        Command.Connection = Conn
        Command.CommandTimeout = 0
        If TransStarted Then Command.Transaction = Trans
        ExecuteNonQuery = Command.ExecuteNonQuery
        If ClearParameters Then Command.Parameters.Clear()
    End Function

    Public Function ExecuteScalar(ByVal Query As String) As Object
        Cmd.CommandText = Query
        Cmd.CommandTimeout = 0
        Return Cmd.ExecuteScalar
    End Function
    Public Function ExecuteScalar(ByVal Command As SqlCeCommand) As Object
        Command.Connection = Conn
        Command.CommandTimeout = 0
        If TransStarted Then Command.Transaction = Trans
        Return Command.ExecuteScalar
    End Function
    Public Function ExecuteReader(ByVal Query As String) As SqlCeDataReader
        Cmd.CommandText = Query
        Cmd.CommandTimeout = 0
        Return Cmd.ExecuteReader
    End Function

    Public Function ExecuteReader(ByVal Command As SqlCeCommand) As SqlCeDataReader
        Command.Connection = Conn
        Command.CommandTimeout = 0
        If TransStarted Then Command.Transaction = Trans
        Return Command.ExecuteReader
    End Function

    Public Function FillDataSet(ByRef DataSet As DataSet, ByVal TableName As String, ByVal Query As String) As Integer
        Cmd.CommandText = Query
        Cmd.CommandTimeout = 0
        Dim DA As New SqlCeDataAdapter(Cmd)
        ' Returns the number of rows added to TableName. The adapter opens and closes the
        ' connection itself if it was closed.
        Return DA.Fill(DataSet, TableName)
    End Function
    Public Function FillDataSet(ByRef DataSet As DataSet, ByVal TableName As String, ByVal Command As SqlCeCommand) As Integer
        Command.Connection = Conn
        Command.CommandTimeout = 0
        If TransStarted Then Command.Transaction = Trans
        Dim DA As New SqlCeDataAdapter(Command)
        Return DA.Fill(DataSet, TableName)
    End Function


End Class
