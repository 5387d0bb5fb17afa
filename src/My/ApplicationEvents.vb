
Namespace My

    ' The following events are available for MyApplication:
    '
    ' Startup: Raised when the application starts, before the startup form is created.
    ' Shutdown: Raised after all application forms are closed.  This event is not raised if the application terminates abnormally.
    ' UnhandledException: Raised if the application encounters an unhandled exception.
    ' StartupNextInstance: Raised when launching a single-instance application and the application is already active.
    ' NetworkAvailabilityChanged: Raised when the network connection is connected or disconnected.
    Partial Friend Class MyApplication

        ''' <summary>
        ''' On the first start there is no database yet: it is created at CompactDatabasePath and
        ''' the schema file Melderex.sql (beside the program) is run through DBConn.
        ''' </summary>
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            If File.Exists(CompactDatabasePath) Then Exit Sub
            Dim DB As New DBConn
            Try
                Directory.CreateDirectory(Path.GetDirectoryName(CompactDatabasePath))
                Dim Engine As New SqlCeEngine(ConnectionString)
                Engine.CreateDatabase()

                DB.Open()
                DB.BeginTransaction()
                For Each Statement As String In SplitSqlScript(File.ReadAllText(Path.Combine(Windows.Forms.Application.StartupPath, "Melderex.sql")))
                    DB.ExecuteNonQuery(Statement)
                Next
                DB.CommitTransaction()
            Catch ex As Exception
                If DB.TransactionStarted Then DB.RollbackTransaction()
                DB.Close()
                If File.Exists(CompactDatabasePath) Then File.Delete(CompactDatabasePath)
                MsgBox("The database could not be created: " & ex.Message, MsgBoxStyle.Critical)
                e.Cancel = True
            Finally
                DB.Close()
            End Try
        End Sub

        ''' <summary>
        ''' An error that a screen's handler leaves unhandled is reported and the program goes on,
        ''' as it does on Windows, instead of ending and losing the open screens' unsaved work.
        ''' </summary>
        Private Sub MyApplication_UnhandledException(sender As Object, e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            e.ExitApplication = False
            MsgBox(e.Exception.Message, MsgBoxStyle.Critical)
        End Sub

        ''' <summary>
        ''' Splits the schema script into statements: a statement ends with a ";" at the end of a
        ''' line or with a line holding only "GO". Lines starting with "--" are comments.
        ''' </summary>
        Private Function SplitSqlScript(ByVal Script As String) As List(Of String)
            Dim Statements As New List(Of String)
            Dim Current As New System.Text.StringBuilder
            For Each Line As String In Script.Replace(vbCr, "").Split(CChar(vbLf))
                Dim Trimmed As String = Line.Trim()
                If Trimmed.StartsWith("--") Then Continue For
                If Trimmed.ToUpper() = "GO" Then
                    If Current.ToString().Trim() <> "" Then Statements.Add(Current.ToString())
                    Current.Clear()
                    Continue For
                End If
                If Trimmed.EndsWith(";") Then
                    Current.AppendLine(Trimmed.TrimEnd(";"c))
                    Statements.Add(Current.ToString())
                    Current.Clear()
                Else
                    Current.AppendLine(Line)
                End If
            Next
            If Current.ToString().Trim() <> "" Then Statements.Add(Current.ToString())
            Return Statements
        End Function
    End Class
End Namespace
