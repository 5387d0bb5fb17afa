' Stands in for System.Data.SqlServerCe (Microsoft SQL Server Compact, a Windows-only engine).
' The same classes hand on to SQLite through Mono's Mono.Data.Sqlite: "Data Source=" names the
' database file, and each command's T-SQL is rewritten into SQLite before it runs (class TSql).
Imports System.Data.Common
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    ''' <summary>
    ''' Only a message and an inner exception are kept here; the real SqlCeException also carries
    ''' NativeError and an Errors collection, which this class does not have.
    ''' </summary>
    Public Class SqlCeException
        Inherits DbException
        Public Sub New(message As String, Optional inner As Exception = Nothing)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public Class SqlCeEngine
        Implements IDisposable
        Private ReadOnly mPath As String

        Public Sub New(connectionString As String)
            mPath = SqlCeConnection.FilePath(connectionString)
        End Sub

        Public Sub CreateDatabase()
            If File.Exists(mPath) Then Throw New SqlCeException("The database file already exists. [ Data Source = " & mPath & " ]")
            Dim folder = Path.GetDirectoryName(mPath)
            If folder <> "" Then Directory.CreateDirectory(folder)
            Using c As New SqliteConnection("Data Source=" & mPath & ";Journal Mode=WAL")
                c.Open()
            End Using
        End Sub

        ''' <summary>
        ''' Dispose does nothing in this stub because CreateDatabase has already closed its SQLite
        ''' connection; the real SqlCeEngine releases its native resources here.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class SqlCeConnection
        Implements IDisposable
        Friend Inner As SqliteConnection
        ' SET DATEFIRST lasts for the session, as in SQL Server (7 = Sunday is day 1).
        Friend DateFirst As Integer = 7
        ' Readers still open; Close closes them, as ADO.NET does, so SQLite can fold its WAL
        ' back into the file (a copy of the file then holds every write).
        Friend ReadOnly OpenReaders As New List(Of SqlCeDataReader)
        Public Property ConnectionString As String = ""

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(TSqlFunction))
        End Sub

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ' The file named by "Data Source=", with Windows separators turned into "/".
        Friend Shared Function FilePath(connectionString As String) As String
            ' Only Data Source is read. Other keys that SQL Server Compact honours, such as
            ' Password or Max Database Size, are ignored, and a |DataDirectory| prefix is not
            ' expanded as SQL Server Compact expands it.
            For Each part In (connectionString & "").Split(";"c)
                Dim kv = part.Split(New Char() {"="c}, 2)
                If kv.Length = 2 AndAlso kv(0).Trim.Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Return kv(1).Trim.Trim(""""c).Replace("\", "/")
                End If
            Next
            Throw New ArgumentException("The connection string has no Data Source.")
        End Function

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(Inner Is Nothing, ConnectionState.Closed, Inner.State)
            End Get
        End Property

        Public Sub Open()
            If State = ConnectionState.Open Then Throw New InvalidOperationException("The connection is already open.")
            Dim dbFile = FilePath(ConnectionString)
            If Not File.Exists(dbFile) Then Throw New SqlCeException("The database file cannot be found. Check the path to the database. [ Data Source = " & dbFile & " ]")
            ' WAL lets readers on other connections go on while one connection holds a write
            ' transaction; a writer waits for another writer up to the busy timeout.
            Inner = New SqliteConnection("Data Source=" & dbFile & ";Journal Mode=WAL;Default Timeout=5")
            Try
                Inner.Open()
                Using cmd = Inner.CreateCommand()
                    cmd.CommandText = "PRAGMA busy_timeout=5000; PRAGMA foreign_keys=ON"
                    cmd.ExecuteNonQuery()
                End Using
            Catch ex As SqliteException
                Close()
                Throw TSql.Translate(ex, Nothing)
            End Try
            DateFirst = 7
        End Sub

        Public Sub Close()
            If Inner Is Nothing Then Return
            For Each r In OpenReaders.ToList()
                r.Close()
            Next
            Inner.Dispose()
            Inner = Nothing
        End Sub

        Public Function BeginTransaction() As SqlCeTransaction
            ' An immediate transaction takes the write lock at once, so a transaction that reads
            ' first cannot later fail because another connection wrote in between.
            Try
#Disable Warning BC40000
                Return New SqlCeTransaction(Inner.BeginTransaction(IsolationLevel.ReadCommitted, False))
#Enable Warning BC40000
            Catch ex As SqliteException
                Throw TSql.Translate(ex, Me)
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class SqlCeTransaction
        Implements IDisposable
        Friend ReadOnly Inner As SqliteTransaction

        Friend Sub New(inner As SqliteTransaction)
            Me.Inner = inner
        End Sub

        Public Sub Commit()
            Try
                Inner.Commit()
            Catch ex As SqliteException
                Throw TSql.Translate(ex, Nothing)
            End Try
        End Sub

        Public Sub Rollback()
            Inner.Rollback()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class SqlCeParameter
        ''' <summary>
        ''' Only a name and a value are kept. SqlDbType, Size and Direction, which the real
        ''' SqlCeParameter has, do not exist here, so Build derives what it sends to SQLite from the
        ''' .NET type of Value alone.
        ''' </summary>
        Public Property ParameterName As String
        Public Property Value As Object
    End Class

    Public Class SqlCeParameterCollection
        Friend ReadOnly Items As New List(Of SqlCeParameter)

        Public Function AddWithValue(parameterName As String, value As Object) As SqlCeParameter
            Dim p As New SqlCeParameter With {.ParameterName = parameterName, .Value = value}
            Items.Add(p)
            Return p
        End Function

        Public Sub Clear()
            Items.Clear()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Friend Function Find(name As String) As SqlCeParameter
            Return Items.LastOrDefault(Function(p) String.Equals(p.ParameterName.TrimStart("@"c), name.TrimStart("@"c), StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Public Class SqlCeCommand
        Implements IDisposable
        Public Property Connection As SqlCeConnection
        Public Property CommandText As String = ""
        ''' <summary>
        ''' CommandType is never read. A TableDirect command, which SQL Server Compact opens as a
        ''' whole table by name, is sent here as SQL text.
        ''' </summary>
        Public Property CommandType As CommandType = CommandType.Text
        Public Property CommandTimeout As Integer = 30
        Public Property Transaction As SqlCeTransaction
        Public ReadOnly Property Parameters As New SqlCeParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(commandText As String, Optional connection As SqlCeConnection = Nothing)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        ' The SQLite command for CommandText; hints gets the types that CAST/CONVERT give to
        ' aliased result columns.
        Private Function Build(hints As Dictionary(Of String, Type)) As SqliteCommand
            If Connection Is Nothing OrElse Connection.State <> ConnectionState.Open Then
                Throw New InvalidOperationException("The command requires an open and available Connection.")
            End If
            Dim names As New List(Of String)
            Dim sql = TSql.Rewrite(CommandText, Connection, hints, names)
            Dim c = Connection.Inner.CreateCommand()
            c.CommandText = sql
            c.CommandTimeout = 5
            If Transaction IsNot Nothing Then c.Transaction = Transaction.Inner
            For Each name In names.Distinct(StringComparer.OrdinalIgnoreCase)
                Dim p = Parameters.Find(name)
                If p Is Nothing Then
                    c.Dispose()
                    Throw New SqlCeException("The parameterized query expects the parameter " & name & ", which was not supplied.")
                End If
                Dim v = p.Value
                If v Is Nothing Then
                    v = DBNull.Value
                ElseIf TypeOf v Is Date Then
                    ' Dates go in as text to the whole second, so fractions of a second are
                    ' dropped; a SQL Server Compact datetime keeps them to about 3 ms.
                    v = CDate(v).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
                ElseIf TypeOf v Is Decimal Then
                    ' Decimal values go in as Double, so digits beyond about 15 significant ones
                    ' are lost; SQL Server Compact's numeric and money types hold them exactly.
                    v = CDbl(v)
                ElseIf TypeOf v Is Boolean Then
                    v = If(CBool(v), 1, 0)
                End If
                c.Parameters.AddWithValue(name, v)
            Next
            Return c
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using c = Build(Nothing)
                Try
                    Return c.ExecuteNonQuery()
                Catch ex As SqliteException
                    Throw TSql.Translate(ex, Connection)
                End Try
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using r = ExecuteReader()
                If r.FieldCount = 0 OrElse Not r.Read() Then Return Nothing
                Return r.GetValue(0)
            End Using
        End Function

        Public Function ExecuteReader() As SqlCeDataReader
            Dim hints As New Dictionary(Of String, Type)(StringComparer.OrdinalIgnoreCase)
            Dim c = Build(hints)
            Try
                Return New SqlCeDataReader(c, c.ExecuteReader(), hints, Connection)
            Catch ex As SqliteException
                c.Dispose()
                Throw TSql.Translate(ex, Connection)
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ' Values come back in the types SQL Server Compact gives: by the declared column type
    ' (datetime -> Date, money -> Decimal, bit -> Boolean, image -> Byte(), int -> Integer ...),
    ' else by the CAST/CONVERT type of an aliased expression, else as SQLite holds them.
    Public Class SqlCeDataReader
        Implements IDisposable
        Private ReadOnly mCmd As SqliteCommand
        Private ReadOnly mRdr As SqliteDataReader
        Private ReadOnly mHints As Dictionary(Of String, Type)
        Private ReadOnly mConn As SqlCeConnection

        Friend Sub New(cmd As SqliteCommand, rdr As SqliteDataReader, hints As Dictionary(Of String, Type), conn As SqlCeConnection)
            mCmd = cmd : mRdr = rdr : mHints = hints : mConn = conn
            conn.OpenReaders.Add(Me)
        End Sub

        Public Function Read() As Boolean
            Try
                Return mRdr.Read()
            Catch ex As SqliteException
                Throw TSql.Translate(ex, mConn)
            End Try
        End Function

        Public ReadOnly Property HasRows As Boolean
            Get
                Return mRdr.HasRows
            End Get
        End Property

        Public ReadOnly Property FieldCount As Integer
            Get
                Return mRdr.FieldCount
            End Get
        End Property

        Public ReadOnly Property IsClosed As Boolean
            Get
                Return mRdr.IsClosed
            End Get
        End Property

        Public Function GetName(i As Integer) As String
            Return mRdr.GetName(i)
        End Function

        Public Function GetOrdinal(name As String) As Integer
            For i = 0 To FieldCount - 1
                If GetName(i) = name Then Return i
            Next
            For i = 0 To FieldCount - 1
                If String.Equals(GetName(i), name, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Throw New IndexOutOfRangeException(name)
        End Function

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        Default Public ReadOnly Property Item(i As Integer) As Object
            Get
                Return GetValue(i)
            End Get
        End Property

        ' The declared or hinted type; Nothing when the column is an expression of unknown type.
        Friend Function KnownType(i As Integer) As Type
            Dim t As Type = Nothing
            Dim decl = mRdr.GetDataTypeName(i)
            If decl <> "" Then Return If(TSql.ClrType(decl.Split(" "c, "("c)(0).ToLowerInvariant), mRdr.GetFieldType(i))
            mHints.TryGetValue(GetName(i), t)
            Return t
        End Function

        Public Function GetFieldType(i As Integer) As Type
            Return If(KnownType(i), mRdr.GetFieldType(i))
        End Function

        Public Function IsDBNull(i As Integer) As Boolean
            Return mRdr.IsDBNull(i)
        End Function

        Public Function GetValue(i As Integer) As Object
            If mRdr.IsDBNull(i) Then Return DBNull.Value
            Dim v As Object
            Try
                v = mRdr.GetValue(i)
            Catch ex As FormatException
                v = mRdr.GetString(i)
            End Try
            Dim t = KnownType(i)
            If t Is Nothing OrElse t Is v.GetType Then Return v
            If t Is GetType(Date) Then
                Dim d = TSqlFunction.ToDate(v)
                Return If(d.HasValue, CObj(d.Value), DBNull.Value)
            End If
            If t Is GetType(Byte()) Then Return If(TypeOf v Is String, Encoding.UTF8.GetBytes(CStr(v)), v)
            If TypeOf v Is String AndAlso CStr(v).Trim = "" AndAlso t IsNot GetType(String) Then v = 0
            Return Convert.ChangeType(v, t, CultureInfo.InvariantCulture)
        End Function

        Public Sub Close()
            If mRdr.IsClosed Then Return
            mRdr.Close()
            mCmd.Dispose()
            mConn.OpenReaders.Remove(Me)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class SqlCeDataAdapter
        Implements IDisposable
        Public Property SelectCommand As SqlCeCommand

        Public Sub New(selectCommand As SqlCeCommand)
            Me.SelectCommand = selectCommand
        End Sub

        ' Adds the result rows to dataSet's table tableName (made if missing), adding any result
        ' column the table lacks and converting values into the types of the columns it has.
        Public Function Fill(dataSet As DataSet, tableName As String) As Integer
            Dim conn = SelectCommand.Connection
            Dim opened = conn IsNot Nothing AndAlso conn.State = ConnectionState.Closed
            If opened Then conn.Open()
            Try
                Using r = SelectCommand.ExecuteReader()
                    Dim n = r.FieldCount
                    Dim names(n - 1) As String
                    For i = 0 To n - 1
                        Dim name = If(r.GetName(i) = "", "Column" & (i + 1), r.GetName(i)), k = 0
                        names(i) = name
                        While Array.IndexOf(names, names(i), 0, i) >= 0
                            k += 1 : names(i) = name & k
                        End While
                    Next
                    Dim rows As New List(Of Object())
                    While r.Read()
                        Dim vals(n - 1) As Object
                        For i = 0 To n - 1
                            vals(i) = r.GetValue(i)
                        Next
                        rows.Add(vals)
                    End While
                    Dim table = If(dataSet.Tables.Contains(tableName), dataSet.Tables(tableName), dataSet.Tables.Add(tableName))
                    For i = 0 To n - 1
                        If Not table.Columns.Contains(names(i)) Then table.Columns.Add(names(i), If(r.KnownType(i), ScanType(rows, i)))
                    Next
                    table.BeginLoadData()
                    For Each vals In rows
                        Dim rowVals(table.Columns.Count - 1) As Object
                        For i = 0 To n - 1
                            rowVals(table.Columns(names(i)).Ordinal) = vals(i)
                        Next
                        table.LoadDataRow(rowVals, True)
                    Next
                    table.EndLoadData()
                    Return rows.Count
                End Using
            Finally
                If opened Then conn.Close()
            End Try
        End Function

        ' The column type for an expression: whole numbers stay Long, other numbers become
        ' Decimal (the program's amounts are money), text stays String.
        Private Shared Function ScanType(rows As List(Of Object()), i As Integer) As Type
            Dim types = rows.Select(Function(v) v(i).GetType).Where(Function(t) t IsNot GetType(DBNull)).Distinct.ToList
            If types.Count = 0 Then Return GetType(String)
            If types.Count = 1 AndAlso types(0) IsNot GetType(Double) Then Return types(0)
            If types.All(Function(t) t Is GetType(Long) OrElse t Is GetType(Double)) Then Return GetType(Decimal)
            Return GetType(String)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ' Rewrites the T-SQL the program sends into SQLite.
    Friend NotInheritable Class TSql
        Private Class Node
            Public Pre As String = ""           ' whitespace and comments before the token
            Public Text As String = ""
            Public Kind As Char                 ' w word, q quoted name, s string, n number, p @param, o operator, g (group)
            Public Kids As List(Of Node)
            Public Close As String = ""         ' whitespace before a group's ")"
            Public Function IsWord(ParamArray words As String()) As Boolean
                Return Kind = "w"c AndAlso words.Any(Function(x) String.Equals(x, Text, StringComparison.OrdinalIgnoreCase))
            End Function
            Public Function IsOp(ParamArray ops As String()) As Boolean
                Return Kind = "o"c AndAlso ops.Contains(Text)
            End Function
        End Class

        Private Shared ReadOnly Keywords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "select", "from", "where", "and", "or", "not", "as", "on", "join", "inner", "outer", "left", "right", "cross",
            "group", "order", "by", "having", "union", "all", "distinct", "top", "when", "then", "else", "end", "in", "is",
            "like", "between", "asc", "desc", "insert", "into", "values", "update", "set", "delete", "exists", "limit", "collate"}
        Private Shared ReadOnly TextTypes As String() = {"nvarchar", "varchar", "nchar", "char", "ntext", "text"}

        ' sql rewritten; SET DATEFIRST goes to conn; hints (if given) gets the types of aliased
        ' CAST/CONVERT result columns of the first SELECT; params gets the @names used.
        Public Shared Function Rewrite(sql As String, conn As SqlCeConnection, hints As Dictionary(Of String, Type), params As List(Of String)) As String
            Dim flat = Tokenize(sql)
            params.AddRange(flat.Where(Function(t) t.Kind = "p"c).Select(Function(t) t.Text))
            Dim nodes = Nest(flat)
            Dim sb As New StringBuilder, stmt As New List(Of Node)
            Dim flush = Sub()
                            If stmt.Count = 0 Then Return
                            Dim isCreateTable = stmt(0).IsWord("create") AndAlso stmt.Count > 1 AndAlso stmt(1).IsWord("table")
                            If isCreateTable Then FixCreateTable(stmt)
                            If hints IsNot Nothing AndAlso hints.Count = 0 AndAlso stmt(0).IsWord("select") Then GetHints(stmt, hints)
                            sb.Append(New Conv(stmt, conn).Run()).Append(";")
                            If isCreateTable Then sb.Append(DateTriggers(stmt))
                            stmt = New List(Of Node)
                        End Sub
            Dim i = 0
            While i < nodes.Count
                Dim n = nodes(i)
                ' Each statement of the text, split at ';' or GO, is rewritten and run by this one
                ' command, whereas SQL Server Compact accepts only a single statement per command.
                If n.IsOp(";") OrElse n.IsWord("go") Then
                    flush()
                ElseIf n.IsWord("set") AndAlso i + 2 < nodes.Count AndAlso nodes(i + 1).IsWord("datefirst") AndAlso nodes(i + 2).Kind = "n"c Then
                    flush()
                    conn.DateFirst = CInt(nodes(i + 2).Text)
                    i += 2
                Else
                    stmt.Add(n)
                End If
                i += 1
            End While
            flush()
            Return sb.ToString
        End Function

        Private Shared Function Tokenize(s As String) As List(Of Node)
            Dim list As New List(Of Node), pre As New StringBuilder, i = 0
            Dim isWordChar = Function(ch As Char) Char.IsLetterOrDigit(ch) OrElse ch = "_"c OrElse ch = "$"c OrElse ch = "#"c
            While i < s.Length
                Dim c = s(i), j = i + 1, kind As Char = "o"c
                If Char.IsWhiteSpace(c) Then
                    pre.Append(c) : i += 1 : Continue While
                ElseIf c = "-"c AndAlso j < s.Length AndAlso s(j) = "-"c Then
                    Dim e = s.IndexOf(ControlChars.Lf, i) : If e < 0 Then e = s.Length
                    pre.Append(s, i, e - i) : i = e : Continue While
                ElseIf c = "/"c AndAlso j < s.Length AndAlso s(j) = "*"c Then
                    Dim e = s.IndexOf("*/", i + 2) : e = If(e < 0, s.Length, e + 2)
                    pre.Append(s, i, e - i) : i = e : Continue While
                End If
                Dim text As String
                If c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso j < s.Length AndAlso s(j) = "'"c) Then
                    If c <> "'"c Then i += 1 : j += 1
                    While j < s.Length AndAlso Not (s(j) = "'"c AndAlso (j + 1 >= s.Length OrElse s(j + 1) <> "'"c))
                        j += If(s(j) = "'"c, 2, 1)
                    End While
                    j = Math.Min(j + 1, s.Length) : kind = "s"c
                ElseIf c = "["c OrElse c = """"c Then
                    Dim e = s.IndexOf(If(c = "["c, "]"c, """"c), j)
                    j = If(e < 0, s.Length, e + 1) : kind = "q"c
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso j < s.Length AndAlso Char.IsDigit(s(j))) Then
                    While j < s.Length AndAlso (Char.IsDigit(s(j)) OrElse s(j) = "."c)
                        j += 1
                    End While
                    If j + 1 < s.Length AndAlso (s(j) = "e"c OrElse s(j) = "E"c) AndAlso (Char.IsDigit(s(j + 1)) OrElse ((s(j + 1) = "-"c OrElse s(j + 1) = "+"c) AndAlso j + 2 < s.Length AndAlso Char.IsDigit(s(j + 2)))) Then
                        j += 2
                        While j < s.Length AndAlso Char.IsDigit(s(j))
                            j += 1
                        End While
                    End If
                    kind = "n"c
                ElseIf isWordChar(c) OrElse c = "@"c Then
                    While j < s.Length AndAlso isWordChar(s(j))
                        j += 1
                    End While
                    kind = If(c = "@"c, "p"c, "w"c)
                ElseIf j < s.Length AndAlso {"<=", ">=", "<>", "!=", "||", "!<", "!>"}.Contains(s.Substring(i, 2)) Then
                    j += 1
                End If
                text = s.Substring(i, j - i)
                list.Add(New Node With {.Pre = pre.ToString, .Text = text, .Kind = kind})
                pre.Clear() : i = j
            End While
            Return list
        End Function

        Private Shared Function Nest(flat As List(Of Node)) As List(Of Node)
            Dim stack As New Stack(Of List(Of Node)), groups As New Stack(Of Node), cur As New List(Of Node)
            For Each t In flat
                If t.IsOp("(") Then
                    Dim g As New Node With {.Pre = t.Pre, .Kind = "g"c, .Kids = New List(Of Node)}
                    cur.Add(g) : stack.Push(cur) : groups.Push(g) : cur = g.Kids
                ElseIf t.IsOp(")") Then
                    If groups.Count = 0 Then Throw New SqlCeException("There was an error parsing the query: unmatched "")"".")
                    groups.Pop().Close = t.Pre : cur = stack.Pop()
                Else
                    cur.Add(t)
                End If
            Next
            If groups.Count > 0 Then Throw New SqlCeException("There was an error parsing the query: unmatched ""("".")
            Return cur
        End Function

        Private Shared Function SplitArgs(kids As List(Of Node)) As List(Of List(Of Node))
            Dim args As New List(Of List(Of Node)) From {New List(Of Node)}
            For Each k In kids
                If k.IsOp(",") Then args.Add(New List(Of Node)) Else args.Last.Add(k)
            Next
            Return args
        End Function

        ' End (exclusive) of the operand that starts at i: a literal, a (dotted) name, a function
        ' call, a parenthesised expression or CASE ... END; -1 if none starts there.
        Private Shared Function OperandEnd(l As List(Of Node), i As Integer) As Integer
            If i >= l.Count Then Return -1
            Dim n = l(i)
            If n.IsWord("case") Then
                Dim depth = 0
                For j = i To l.Count - 1
                    If l(j).IsWord("case") Then depth += 1
                    If l(j).IsWord("end") Then depth -= 1 : If depth = 0 Then Return j + 1
                Next
                Return l.Count
            End If
            If n.Kind = "w"c AndAlso i + 1 < l.Count AndAlso l(i + 1).Kind = "g"c AndAlso (Not Keywords.Contains(n.Text) OrElse n.IsWord("left", "right")) Then Return i + 2
            If n.Kind = "w"c AndAlso Keywords.Contains(n.Text) Then Return -1
            If n.Kind = "o"c Then Return -1
            Dim e = i + 1
            While (n.Kind = "w"c OrElse n.Kind = "q"c) AndAlso e + 1 < l.Count AndAlso l(e).IsOp(".") AndAlso (l(e + 1).Kind = "w"c OrElse l(e + 1).Kind = "q"c OrElse l(e + 1).IsOp("*"))
                e += 2
            End While
            Return e
        End Function

        ' Lowercased type name of CAST(x AS type) / CONVERT(type, ...), or "" for other operands.
        Private Shared Function CastType(l As List(Of Node), i As Integer) As String
            If i + 1 >= l.Count OrElse l(i + 1).Kind <> "g"c Then Return ""
            Dim kids = l(i + 1).Kids
            If l(i).IsWord("cast") Then
                Dim a = kids.FindLastIndex(Function(k) k.IsWord("as"))
                If a >= 0 AndAlso a + 1 < kids.Count Then Return kids(a + 1).Text.ToLowerInvariant
            ElseIf l(i).IsWord("convert") AndAlso kids.Count > 0 Then
                Return kids(0).Text.ToLowerInvariant
            ElseIf l(i).IsWord("getdate", "dateadd") Then
                Return "datetime"
            End If
            Return ""
        End Function

        Private Shared Function IsDateType(t As String) As Boolean
            Return t = "datetime" OrElse t = "date" OrElse t = "smalldatetime"
        End Function

        ' Whether the operand l(i..e) is text, so that "+" next to it joins strings.
        Private Shared Function IsText(l As List(Of Node), i As Integer, e As Integer) As Boolean
            Dim n = l(i)
            If n.Kind = "s"c Then Return True
            If n.Kind = "g"c Then Return IsTextExpr(n.Kids)
            If e = i + 2 AndAlso n.Kind = "w"c Then
                If n.IsWord("datename", "left", "right", "substring", "replace", "ltrim", "rtrim", "upper", "lower") Then Return True
                If n.IsWord("cast", "convert") Then Return TextTypes.Contains(CastType(l, i))
                If n.IsWord("isnull") Then Return IsTextExpr(SplitArgs(l(i + 1).Kids)(0))
            End If
            Return False
        End Function

        Private Shared Function IsTextExpr(l As List(Of Node)) As Boolean
            Dim i = 0
            While i < l.Count
                Dim e = OperandEnd(l, i)
                If e < 0 Then
                    i += 1
                Else
                    If IsText(l, i, e) Then Return True
                    i = e
                End If
            End While
            Return False
        End Function

        ' The CLR type of a T-SQL type name (lowercase, without length).
        Friend Shared Function ClrType(t As String) As Type
            Select Case t
                Case "datetime", "date", "smalldatetime" : Return GetType(Date)
                Case "money", "smallmoney", "decimal", "numeric" : Return GetType(Decimal)
                Case "float" : Return GetType(Double)
                Case "real" : Return GetType(Single)
                Case "int", "integer" : Return GetType(Integer)
                Case "bigint" : Return GetType(Long)
                Case "smallint" : Return GetType(Short)
                Case "tinyint" : Return GetType(Byte)
                Case "bit" : Return GetType(Boolean)
                Case "image", "varbinary", "binary" : Return GetType(Byte())
            End Select
            ' Types such as uniqueidentifier, which SQL Server Compact returns as Guid, are not
            ' mapped, so a column of such a type comes back in the type SQLite reports for it.
            Return If(TextTypes.Contains(t), GetType(String), Nothing)
        End Function

        ' Types of the aliased result columns of a SELECT that are CAST/CONVERT (or ROUND/ABS of one).
        Private Shared Sub GetHints(stmt As List(Of Node), hints As Dictionary(Of String, Type))
            Dim from = stmt.FindIndex(Function(n) n.IsWord("from"))
            Dim body = stmt.GetRange(1, If(from < 0, stmt.Count, from) - 1)
            If body.Count > 0 AndAlso body(0).IsWord("distinct") Then body.RemoveAt(0)
            If body.Count > 1 AndAlso body(0).IsWord("top") Then body.RemoveRange(0, 2)
            For Each item In SplitArgs(body)
                If item.Count < 2 OrElse (item.Last.Kind <> "w"c AndAlso item.Last.Kind <> "q"c) Then Continue For
                Dim name = item.Last.Text.Trim("["c, "]"c, """"c)
                item = item.GetRange(0, item.Count - If(item(item.Count - 2).IsWord("as"), 2, 1))
                While item.Count = 2 AndAlso item(0).IsWord("round", "abs") AndAlso item(1).Kind = "g"c
                    item = SplitArgs(item(1).Kids)(0)
                End While
                If item.Count = 0 OrElse OperandEnd(item, 0) <> item.Count Then Continue For
                Dim t = ClrType(CastType(item, 0))
                If t IsNot Nothing Then hints(name) = t
            Next
        End Sub

        ' Text columns compare without regard to case, as under SQL Server's default collation,
        ' and nvarchar(max) becomes plain text; money and decimal columns keep their type name
        ' but store REAL, so that their arithmetic is not integer arithmetic.
        Private Shared Sub FixCreateTable(stmt As List(Of Node))
            Dim g = stmt.FirstOrDefault(Function(n) n.Kind = "g"c)
            If g Is Nothing Then Return
            Dim kids As New List(Of Node)
            For Each def In SplitArgs(g.Kids)
                If kids.Count > 0 Then kids.Add(New Node With {.Kind = "o"c, .Text = ","})
                If def.Count >= 2 AndAlso Not def(0).IsWord("constraint", "primary", "unique", "foreign", "check") Then
                    Dim hasLen = def.Count > 2 AndAlso def(2).Kind = "g"c
                    If def(1).IsWord(TextTypes) AndAlso Not def.Any(Function(n) n.IsWord("collate")) Then
                        If hasLen AndAlso def(2).Kids.Count = 1 AndAlso def(2).Kids(0).IsWord("max") Then def.RemoveAt(2) : hasLen = False
                        def.Insert(If(hasLen, 3, 2), New Node With {.Pre = " ", .Kind = "x"c, .Text = "COLLATE NOCASE"})
                    ElseIf def(1).IsWord("money", "smallmoney", "decimal", "numeric") Then
                        If hasLen Then def.RemoveAt(2)
                        def.Insert(2, New Node With {.Pre = " ", .Kind = "x"c, .Text = "real"})
                    End If
                End If
                kids.AddRange(def)
            Next
            g.Kids = kids
        End Sub

        ' SQL Server converts text given for a datetime column into a date: a trigger on each datetime column stores
        ' text written in another form (e.g. "12/15/2026 18:43:34") as the "yyyy-MM-dd HH:mm:ss" the dates are held in.
        Private Shared Function DateTriggers(stmt As List(Of Node)) As String
            Dim g = stmt.FirstOrDefault(Function(n) n.Kind = "g"c)
            If g Is Nothing OrElse stmt.Count < 3 Then Return ""
            Dim table = stmt(2).Text, sb As New StringBuilder
            For Each d In SplitArgs(g.Kids).Where(Function(x) x.Count >= 2 AndAlso Not x(0).IsWord("constraint", "primary", "unique", "foreign", "check") AndAlso x(1).IsWord("datetime", "date", "smalldatetime"))
                Dim c = d(0).Text, name = (table & "_" & c).Replace("[", "").Replace("]", "").Replace("""", "")
                Dim body = " WHEN typeof(NEW." & c & ") = 'text' AND NEW." & c & " NOT GLOB '[0-9][0-9][0-9][0-9]-[0-9][0-9]-[0-9][0-9]*' BEGIN UPDATE " & table & " SET " & c & " = coalesce(tsql('datetime', " & c & "), " & c & ") WHERE rowid = NEW.rowid; END;"
                sb.Append("CREATE TRIGGER [" & name & "_insert] AFTER INSERT ON " & table & body)
                sb.Append("CREATE TRIGGER [" & name & "_update] AFTER UPDATE OF " & c & " ON " & table & body)
            Next
            Return sb.ToString
        End Function

        ' Turns one statement or expression list into SQLite text.
        Private Class Conv
            Private ReadOnly L As List(Of Node)
            Private ReadOnly Conn As SqlCeConnection
            Private ReadOnly Spans As New Dictionary(Of Integer, Integer)   ' operand start -> end
            Private ReadOnly Concat As New HashSet(Of Integer)              ' "+" that joins strings

            Public Sub New(l As List(Of Node), conn As SqlCeConnection)
                Me.L = l : Me.Conn = conn
                Analyze(0, l.Count)
            End Sub

            ' Finds the operands in L(from..to-1) and marks each "+" whose chain of operands
            ' holds text.
            Private Sub Analyze(from As Integer, [to] As Integer)
                Dim i = from, chain As New List(Of Integer), chainText = False, lastEnd = -1
                While i < [to]
                    Dim e = OperandEnd(L, i)
                    If e > 0 Then
                        Spans(i) = e
                        If L(i).IsWord("case") Then Analyze(i + 1, e - 1)
                        If IsText(L, i, e) Then chainText = True
                        lastEnd = e : i = e
                        If i < [to] AndAlso L(i).IsOp("+") Then Continue While
                    ElseIf L(i).IsOp("+") AndAlso lastEnd = i Then
                        chain.Add(i) : i += 1 : Continue While
                    Else
                        i += 1
                    End If
                    If chainText Then Concat.UnionWith(chain)
                    chain.Clear() : chainText = False
                End While
                If chainText Then Concat.UnionWith(chain)
            End Sub

            Private Function Sub_(l As List(Of Node)) As String
                Return New Conv(l, Conn).Run()
            End Function

            Public Function Run() As String
                Dim sb As New StringBuilder, limit As String = Nothing, i = 0
                Dim topAt = If(L.Count > 0 AndAlso L(0).IsWord("select"), If(L.Count > 1 AndAlso L(1).IsWord("distinct"), 2, 1), -1)
                While i < L.Count
                    Dim n = L(i)
                    If i = topAt AndAlso n.IsWord("top") AndAlso i + 1 < L.Count AndAlso L(i + 1).Kind = "n"c Then
                        limit = L(i + 1).Text : i += 2 : Continue While
                    End If
                    If n.Kind = "w"c AndAlso i + 1 < L.Count AndAlso L(i + 1).Kind = "g"c Then
                        Dim f = Func(i)
                        If f IsNot Nothing Then sb.Append(n.Pre).Append(f) : i += 2 : Continue While
                    End If
                    If n.IsWord("getdate") AndAlso i + 1 < L.Count AndAlso L(i + 1).Kind = "g"c Then
                        Dim e = If(i + 3 < L.Count AndAlso L(i + 2).IsOp("+", "-"), OperandEnd(L, i + 3), -1)
                        If e > 0 Then
                            sb.Append(n.Pre).Append("datetime(julianday('now', 'localtime') ").Append(L(i + 2).Text).Append(" (").Append(Sub_(L.GetRange(i + 3, e - i - 3))).Append("))")
                            i = e : Continue While
                        End If
                        sb.Append(n.Pre).Append("(datetime('now', 'localtime'))") : i += 2 : Continue While
                    End If
                    sb.Append(n.Pre)
                    Select Case n.Kind
                        Case "g"c
                            sb.Append("(").Append(Sub_(n.Kids)).Append(n.Close).Append(")")
                        Case "o"c
                            sb.Append(If(n.Text = "+" AndAlso Concat.Contains(i), "||", n.Text))
                        Case "s"c
                            sb.Append(If(ComparedToDate(i), "tsql('datetime', " & n.Text & ")", n.Text))
                        Case "n"c
                            sb.Append(n.Text)
                            If i + 1 < L.Count AndAlso L(i + 1).Pre = "" AndAlso L(i + 1).Kind = "w"c Then sb.Append(" ")
                        Case Else
                            sb.Append(n.Text)
                    End Select
                    i += 1
                End While
                If limit IsNot Nothing Then sb.Append(" LIMIT ").Append(limit)
                Return sb.ToString
            End Function

            ' A string literal compared with a CAST/CONVERT to datetime is read as a date too, as
            ' SQL Server converts it ('2024-05-01' equals a midnight datetime).
            Private Function ComparedToDate(i As Integer) As Boolean
                Dim cmp = {"=", "<", ">", "<=", ">=", "<>", "!="}
                If i + 2 < L.Count AndAlso L(i + 1).IsOp(cmp) AndAlso IsDateType(CastType(L, i + 2)) Then Return True
                If i >= 2 AndAlso L(i - 1).IsOp(cmp) Then
                    For Each kv In Spans
                        If kv.Value = i - 1 Then Return IsDateType(CastType(L, kv.Key))
                    Next
                End If
                Return False
            End Function

            ' SQLite text for the call L(i)(L(i+1)), or Nothing if it needs no change.
            Private Function Func(i As Integer) As String
                Dim g = L(i + 1), a = SplitArgs(g.Kids)
                Dim arg = Function(k As Integer) Sub_(a(k))
                Select Case L(i).Text.ToLowerInvariant
                    Case "cast"
                        Dim at = g.Kids.FindLastIndex(Function(k) k.IsWord("as"))
                        If at < 0 Then Return Nothing
                        Return CastTo(Sub_(g.Kids.GetRange(0, at)), g.Kids.Skip(at + 1).ToList, Nothing)
                    Case "convert"
                        If a.Count < 2 Then Return Nothing
                        Return CastTo(arg(1), a(0), If(a.Count > 2, arg(2).Trim, Nothing))
                    Case "isnull"
                        Return If(a.Count = 1, "(" & arg(0) & " IS NULL)", "ifnull(" & arg(0) & ", " & arg(1) & ")")
                    Case "len" : Return "length(rtrim(" & arg(0) & "))"
                    Case "left" : Return "substr(" & arg(0) & ", 1, " & arg(1) & ")"
                    Case "substring" : Return "substr(" & arg(0) & ", " & arg(1) & ", " & arg(2) & ")"
                    ' A third, start-position argument of CHARINDEX is dropped here, whereas T-SQL
                    ' begins the search at that position.
                    Case "charindex" : Return "instr(lower(" & arg(1) & "), lower(" & arg(0) & "))"
                    Case "datename" : Return "tsql('datename', '" & TSqlFunction.Part(a(0)(0).Text) & "', " & arg(1) & ")"
                    Case "datepart" : Return "tsql('datepart', '" & TSqlFunction.Part(a(0)(0).Text) & "', " & arg(1) & ", " & Conn.DateFirst & ")"
                    Case "dateadd" : Return "tsql('dateadd', '" & TSqlFunction.Part(a(0)(0).Text) & "', " & arg(1) & ", " & arg(2) & ")"
                End Select
                Return Nothing
            End Function

            ' x converted to the T-SQL type given by the nodes typ (name and optional length).
            Private Function CastTo(x As String, typ As List(Of Node), style As String) As String
                Dim t = typ(0).Text.ToLowerInvariant
                Dim len = If(typ.Count > 1 AndAlso typ(1).Kind = "g"c AndAlso typ(1).Kids.Count = 1 AndAlso typ(1).Kids(0).Kind = "n"c, typ(1).Kids(0).Text, Nothing)
                If IsDateType(t) Then Return "tsql('datetime', " & x & ")"
                If TextTypes.Contains(t) Then
                    Dim s = If(style Is Nothing, "CAST(" & x & " AS TEXT)", "tsql('convert', " & x & ", " & style & ")")
                    Return If(len Is Nothing, s, "substr(" & s & ", 1, " & len & ")")
                End If
                Dim ct = ClrType(t)
                If ct Is GetType(Decimal) OrElse ct Is GetType(Double) OrElse ct Is GetType(Single) Then Return "CAST(" & x & " AS REAL)"
                If ct IsNot Nothing Then Return "CAST(" & x & " AS INTEGER)"
                Return "CAST(" & x & " AS " & t & ")"
            End Function
        End Class

        ' A SQLite error as the SqlCeException the program expects; a duplicate key gives the
        ' SQL Server wording "Violation of PRIMARY KEY constraint" / "Violation of UNIQUE KEY constraint".
        Public Shared Function Translate(ex As SqliteException, conn As SqlCeConnection) As SqlCeException
            Dim m = Global.System.Text.RegularExpressions.Regex.Match(ex.Message, "UNIQUE constraint failed: ([^.\s]+)\.([^,\s]+(?:, [^.\s]+\.[^,\s]+)*)")
            ' Errors other than a duplicate key keep SQLite's own wording, with line breaks turned
            ' into spaces, rather than the messages SQL Server Compact gives.
            If Not m.Success Then Return New SqlCeException(ex.Message.Replace(ControlChars.CrLf, " ").Replace(ControlChars.Lf, " "), ex)
            Dim table = m.Groups(1).Value
            Dim cols = m.Groups(2).Value.Split(","c).Select(Function(c) c.Trim.Split("."c).Last).ToList
            Dim pk As New List(Of String)
            Try
                Using c = conn.Inner.CreateCommand()
                    c.CommandText = "PRAGMA table_info([" & table & "])"
                    Using r = c.ExecuteReader()
                        While r.Read()
                            If Convert.ToInt32(r("pk")) > 0 Then pk.Add(CStr(r("name")))
                        End While
                    End Using
                End Using
            Catch
            End Try
            Dim isPk = pk.Count = cols.Count AndAlso cols.All(Function(c) pk.Contains(c, StringComparer.OrdinalIgnoreCase))
            ' The constraint name is built as PK_ or UQ_ plus the table name, not taken from the
            ' name the constraint was declared with, which SQL Server Compact reports.
            Return New SqlCeException(String.Format("Violation of {0} constraint '{1}_{2}'. Cannot insert duplicate key in object '{2}'. The duplicate key is ({3}).",
                                                    If(isPk, "PRIMARY KEY", "UNIQUE KEY"), If(isPk, "PK", "UQ"), table, String.Join(", ", cols)), ex)
        End Function
    End Class

    ' The T-SQL functions SQLite lacks, called as tsql('datetime'|'convert'|'datename'|'datepart'|'dateadd', ...).
    ' Dates are text "yyyy-MM-dd HH:mm:ss", as the program writes them.
    <SqliteFunction(Name:="tsql", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Friend Class TSqlFunction
        Inherits SqliteFunction
        Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
        Private Shared ReadOnly Formats As String() = {"yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-ddTHH:mm:ss", "MM/dd/yyyy", "dd MMM yyyy", "HH:mm:ss"}

        Public Shared Function ToDate(v As Object) As Date?
            If v Is Nothing OrElse v Is DBNull.Value Then Return Nothing
            If TypeOf v Is Date Then Return CDate(v)
            If TypeOf v Is Long OrElse TypeOf v Is Double Then Return New Date(1900, 1, 1).AddDays(Convert.ToDouble(v))
            Dim s = Convert.ToString(v, Inv).Trim, d As Date
            If Date.TryParseExact(s, Formats, Inv, DateTimeStyles.AllowWhiteSpaces, d) OrElse Date.TryParse(s, Inv, DateTimeStyles.AllowWhiteSpaces, d) Then Return d
            Return Nothing
        End Function

        ' The full name of a T-SQL datepart or its abbreviation.
        Friend Shared Function Part(p As String) As String
            Select Case p.ToLowerInvariant
                Case "year", "yy", "yyyy" : Return "year"
                Case "quarter", "qq", "q" : Return "quarter"
                Case "month", "mm", "m" : Return "month"
                Case "dayofyear", "dy", "y" : Return "dayofyear"
                Case "day", "dd", "d" : Return "day"
                Case "week", "wk", "ww" : Return "week"
                Case "weekday", "dw", "w" : Return "weekday"
                Case "hour", "hh" : Return "hour"
                Case "minute", "mi", "n" : Return "minute"
                Case "second", "ss", "s" : Return "second"
            End Select
            ' Millisecond (ms) and the other fractional parts, which T-SQL DATEPART and DATEADD
            ' accept, end in this error here.
            Throw New SqlCeException("'" & p & "' is not a recognized datepart option.")
        End Function

        Private Shared Function DatePart(p As String, d As Date, dateFirst As Integer) As Integer
            Dim weekday = Function(x As Date) (CInt(x.DayOfWeek) + 7 - dateFirst Mod 7) Mod 7 + 1
            Select Case p
                Case "year" : Return d.Year
                Case "quarter" : Return (d.Month - 1) \ 3 + 1
                Case "month" : Return d.Month
                Case "dayofyear" : Return d.DayOfYear
                Case "day" : Return d.Day
                Case "week" : Return (d.DayOfYear - 1 + weekday(New Date(d.Year, 1, 1)) - 1) \ 7 + 1
                Case "weekday" : Return weekday(d)
                Case "hour" : Return d.Hour
                Case "minute" : Return d.Minute
                Case Else : Return d.Second
            End Select
        End Function

        Public Overrides Function Invoke(args As Object()) As Object
            Dim op = CStr(args(0))
            Dim x = args(args.Length - If(op = "datepart", 2, 1))
            Dim d = ToDate(x)
            Select Case op
                Case "datetime"
                    If d.HasValue Then Return d.Value.ToString("yyyy-MM-dd HH:mm:ss", Inv)
                Case "convert"
                    d = ToDate(args(1))
                    If args(1) Is DBNull.Value Then Return DBNull.Value
                    If Not d.HasValue OrElse TypeOf args(1) IsNot String Then Return Convert.ToString(args(1), Inv)
                    Select Case Convert.ToInt32(args(2))
                        Case 101 : Return d.Value.ToString("MM/dd/yyyy", Inv)
                        Case 106 : Return d.Value.ToString("dd MMM yyyy", Inv)
                        Case 108 : Return d.Value.ToString("HH:mm:ss", Inv)
                        ' Any style other than 101, 106 and 108 gives the style-120 form here,
                        ' whereas SQL Server formats each style its own way, for example 103 as
                        ' dd/mm/yyyy.
                        Case Else : Return d.Value.ToString("yyyy-MM-dd HH:mm:ss", Inv)
                    End Select
                Case "datename"
                    If Not d.HasValue Then Return DBNull.Value
                    Dim p = CStr(args(1))
                    If p = "month" Then Return Inv.DateTimeFormat.GetMonthName(d.Value.Month)
                    If p = "weekday" Then Return Inv.DateTimeFormat.GetDayName(d.Value.DayOfWeek)
                    Return DatePart(p, d.Value, 7).ToString(Inv)
                Case "datepart"
                    If d.HasValue Then Return CLng(DatePart(CStr(args(1)), d.Value, Convert.ToInt32(args(3))))
                Case "dateadd"
                    If Not d.HasValue OrElse args(2) Is DBNull.Value Then Return DBNull.Value
                    Dim n = CInt(Math.Truncate(Convert.ToDouble(args(2), Inv)))
                    Select Case CStr(args(1))
                        Case "year" : d = d.Value.AddYears(n)
                        Case "quarter" : d = d.Value.AddMonths(3 * n)
                        Case "month" : d = d.Value.AddMonths(n)
                        Case "week" : d = d.Value.AddDays(7 * n)
                        Case "hour" : d = d.Value.AddHours(n)
                        Case "minute" : d = d.Value.AddMinutes(n)
                        Case "second" : d = d.Value.AddSeconds(n)
                        Case Else : d = d.Value.AddDays(n)
                    End Select
                    Return d.Value.ToString("yyyy-MM-dd HH:mm:ss", Inv)
            End Select
            Return DBNull.Value
        End Function
    End Class

End Namespace
