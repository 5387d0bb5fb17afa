Imports System.Windows.Forms

' Login Cancel ends the program (Environment.Exit), so no test here presses it.
Public Class LoginTests
    Implements IDisposable

    ' The program keeps who logged in in globals; the next tests start as the program does.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Puts the login globals back to Administrator with empty names after each test. A test
        ' that logs in as another role would otherwise leave that role set for the tests after it.
        LoginedRole = LoginRoles.Administrator
        LoginedName = String.Empty
        LoginedUserName = String.Empty
    End Sub

    ''' <summary>Answers the Login form: each (user, password) pair is tried in turn with OK.</summary>
    Private Shared Function LogIn(ParamArray attempts As String()()) As Func(Of Form, Boolean)
        ' Returns False for every form except Login, so the Dialogs handler can leave other forms
        ' alone. Later queues the attempts to run once the modal form is up; a refused OK leaves
        ' the form open for the next pair, and each test ends its list with a pair that gets in.
        Return Function(f)
                   If Not TypeOf f Is Login Then Return False
                   Dim l = DirectCast(f, Login)
                   Return Later(f, Sub()
                                       For Each a In attempts
                                           l.txtUserName.Text = a(0)
                                           l.txtPassword.Text = a(1)
                                           l.btnOK.PerformClick()
                                       Next
                                   End Sub)
               End Function
    End Function

    <Fact>
    Public Sub SeededLoginGetsInWhenTheLoginScreenIsOn()
        Using db As New TestDb
            ' Turning the login screen option on makes opening the main form show Login first,
            ' recorded in d.Seen(0) with an empty text.
            db.Exec("Update Options Set Value='1' Where Name='LoginScreen'")
            Ui.Run(Sub()
                       Using d As New Dialogs(LogIn({"admin", "admin"}))
                           Dim main = OpenMain()
                           Assert.Equal("Login: ", d.Seen(0))
                           Assert.Equal(LoginRoles.Administrator, LoginedRole)
                           Assert.Equal("Welcome, Administrator[1]", main.LinkLabelWelcome.Text)
                           Assert.True(main.RibbonPageReports.Visible)
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub WrongPasswordAndEmptyUserNameAreRefused()
        Using db As New TestDb
            db.Exec("Update Options Set Value='1' Where Name='LoginScreen'")
            Ui.Run(Sub()
                       ' The four attempts in order are: a password in the wrong case, an empty
                       ' user name, an unknown user with no password, then the right pair. The
                       ' expected messages show that the password check is case-sensitive and that
                       ' an empty user name gets its own message.
                       Using d As New Dialogs(LogIn({"admin", "Admin"}, {"", "admin"}, {"nobody", ""}, {"admin", "admin"}))
                           Dim main = OpenMain()
                           Assert.Equal({"Login: ", "Sales Management System: Invalid User Name or Password", "Sales Management System: Please enter User Name",
                                         "Sales Management System: Invalid User Name or Password"}, d.Seen.ToArray())
                           Assert.Equal("Welcome, Administrator[1]", main.LinkLabelWelcome.Text)
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub SalesLoginFromLoginsManagerLosesReportsSettingsAndBackup()
        Using db As New TestDb
            Ui.Run(Sub()
                       Dim main As MDIMain
                       Using New Dialogs
                           main = OpenMain()
                           ' BarButtonItem29 opens the employee manager, where a sales-person
                           ' login is added while the program runs with the login screen off.
                           main.BarButtonItem29.PerformClick()
                           Dim f = Child(Of EmployeeManager)(main)
                           f.txtName.Text = "Sara Khan" : f.txtLogin.Text = "sara" : f.txtPassword.Text = "s3cret" : f.rdSalesPerson.Checked = True
                           f.btnAdd.PerformClick()
                       End Using
                       Using New Dialogs(LogIn({"sara", "s3cret"}))
                           ' Logging out shows Login again, answered here with the new sales
                           ' login. That role then loses the Reports page and the Settings and
                           ' Backup groups, and logging back in as admin restores all three.
                           main.btnLogout.PerformClick()
                       End Using
                       Assert.Equal("Welcome, Sara Khan[0]", main.LinkLabelWelcome.Text)
                       Assert.Equal({False, False, False}, {main.RibbonPageReports.Visible, main.RibbonPageGroupSettings.Visible, main.RibbonPageGroupBackupDatabase.Visible})
                       Using New Dialogs(LogIn({"admin", "admin"}))
                           main.btnLogout.PerformClick()
                       End Using
                       Assert.Equal({True, True, True}, {main.RibbonPageReports.Visible, main.RibbonPageGroupSettings.Visible, main.RibbonPageGroupBackupDatabase.Visible})
                       CloseForms()
                   End Sub)
        End Using
    End Sub
End Class
