''' <summary>
''' The login dialog MDIMain shows at start (and on logout). OK closes it with DialogResult OK
''' only when VerifyLogin accepts the user name and password; VerifyLogin sets LoginedRole, and
''' this form sets LoginedUserName, LoginedName and LoginedStaffID from the EmployeeManager row.
''' Cancel closes it with DialogResult Cancel.
''' </summary>
Public Class Login

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtUserName.Text.Trim = "" Then
            MsgBox("Please enter User Name", MsgBoxStyle.Exclamation, GStrTitle)
            txtUserName.Focus()
            Return
        End If
        If VerifyLogin(txtUserName.Text.Trim, txtPassword.Text) Then
            SetLoginedUser(txtUserName.Text.Trim)
            ' The form is shown again on logout, so the password must not stay in the box.
            txtPassword.Text = ""
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            MsgBox("Invalid User Name or Password", MsgBoxStyle.Exclamation, GStrTitle)
            mdlGeneral.SetFocusWithTextSelected(txtPassword)
        End If
    End Sub

    Private Sub SetLoginedUser(ByVal UserName As String)
        Dim conn As New DBConn
        Try
            conn.Open()
            conn.AddParameter("@Login", UserName)
            Dim rdr As SqlCeDataReader = conn.ExecuteReader("Select EmployeeCode, Name From EmployeeManager Where Login=@Login And IsActive=1")
            If rdr.Read() Then
                LoginedUserName = UserName
                LoginedName = rdr("Name").ToString
                If mdlGeneral.IsNumeric(rdr("EmployeeCode").ToString) Then LoginedStaffID = CInt(rdr("EmployeeCode"))
            End If
            rdr.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn.ClearParameters()
            conn.Close()
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        txtPassword.Text = ""
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
