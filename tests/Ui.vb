Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' Runs form tests on one long-lived UI thread (the program's default form instances, My.Forms, belong to a thread),
''' on a fresh database whose path the program's globals point at.
''' </summary>
Public Module Ui
    Private UiThread As Thread
    Private ReadOnly Work As New Concurrent.BlockingCollection(Of Action)

    ''' <summary>Runs the action on the UI thread and rethrows what it threw.</summary>
    Public Sub Run(action As Action)
        SyncLock Work
            If UiThread Is Nothing Then
                UiThread = New Thread(Sub()
                                          For Each a In Work.GetConsumingEnumerable()
                                              a()
                                          Next
                                      End Sub) With {.IsBackground = True}
                UiThread.SetApartmentState(ApartmentState.STA)
                UiThread.Start()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEvent(False)
        Work.Add(Sub()
                     Try
                         action()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         done.Set()
                     End Try
                 End Sub)
        If Not done.WaitOne(TimeSpan.FromMinutes(3)) Then Throw New TimeoutException("The UI thread did not finish the test.")
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Lets the UI thread handle its pending messages for a while (timers, painting).</summary>
    Public Sub Pump(Optional milliseconds As Integer = 50)
        Dim until = Date.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Thread.Sleep(5)
        Loop While Date.Now < until
    End Sub

    ''' <summary>Closes every open form but the given ones, and drops the default instances.</summary>
    Public Sub CloseForms()
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        Pump()
    End Sub
End Module

''' <summary>
''' Answers the modal windows the program opens (message boxes, dialogs) while it is alive: each is recorded
''' as "Caption: text" and handed to Answer, which fills it in and closes it; by default it is closed with OK
''' (Yes for a Yes/No question).
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Public ReadOnly Seen As New List(Of String)
    Public Answer As Func(Of Form, Boolean)
    Private ReadOnly Tick As New Windows.Forms.Timer With {.Interval = 100}
    Private ReadOnly Handled As New HashSet(Of Form)

    Public Sub New(Optional answer As Func(Of Form, Boolean) = Nothing)
        Me.Answer = answer
        AddHandler Tick.Tick, AddressOf Look
        Tick.Start()
    End Sub

    ''' <summary>The text of a message box, or the form's caption.</summary>
    Public Shared Function TextOf(f As Form) As String
        Dim field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return f.Text & ": " & If(field Is Nothing, "", CStr(field.GetValue(f)))
    End Function

    Private Sub Look(sender As Object, e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Modal OrElse Not f.Visible OrElse Handled.Contains(f) Then Continue For
            Handled.Add(f)
            ' A default instance (My.Forms.FindItem) is shown again once it is hidden: it is answered each time.
            RemoveHandler f.VisibleChanged, AddressOf Forget
            AddHandler f.VisibleChanged, AddressOf Forget
            Seen.Add(TextOf(f))
            If Answer IsNot Nothing AndAlso Answer(f) Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Dim buttons = f.GetType().GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance)
                Dim kind = If(buttons Is Nothing, MessageBoxButtons.OK, CType(buttons.GetValue(f), MessageBoxButtons))
                f.DialogResult = If(kind = MessageBoxButtons.YesNo OrElse kind = MessageBoxButtons.YesNoCancel, DialogResult.Yes, DialogResult.OK)
            Else
                f.Close()
            End If
        Next
    End Sub

    Private Sub Forget(sender As Object, e As EventArgs)
        If Not CType(sender, Form).Visible Then Handled.Remove(CType(sender, Form))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Tick.Stop()
        Tick.Dispose()
    End Sub
End Class

''' <summary>The program's main window, opened on the current database as the program opens it.</summary>
Public Module MainWindow
    ''' <summary>Closes what is open, then shows a new default instance of MDIMain (its Load runs).</summary>
    Public Function OpenMain() As MDIMain
        CloseForms()
        ' Every default instance goes, hidden ones too: a dialog kept from an earlier test (FindItem) holds that test's DBConn.
        Dim instances = Global.Melderex.My.MyProject.Forms
        For Each p In instances.GetType().GetProperties().Where(Function(x) GetType(Form).IsAssignableFrom(x.PropertyType) AndAlso x.CanWrite)
            p.SetValue(instances, Nothing)
        Next
        Dim main = Global.Melderex.My.MyProject.Forms.MDIMain
        main.Show()
        Pump(200)
        Return main
    End Function

    ''' <summary>The newest open tab of the given form type.</summary>
    Public Function Child(Of T As Form)(main As MDIMain) As T
        Return main.MdiChildren.OfType(Of T)().Last()
    End Function
End Module
