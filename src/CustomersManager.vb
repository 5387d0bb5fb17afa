''' <summary>
''' Form for maintaining customer records in a SQL Server Compact database. On load it fills the
''' country combo and the list of active customers, then puts a new code in the code box. Selecting
''' a name in the list reads that customer's row into the text boxes; Add and Update read those
''' boxes back after ValidateControls passes. The list holds names, and the selected name is what
''' identifies the row for updates and deactivation, so the list is kept in step with the database
''' after each change. Each database action opens its own DBConn and closes it in a Finally block.
''' </summary>
Public Class CustomersManager

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' As in SuppliersManager: the Countries dialog may change the list, so it is refilled, and
        ' the current country selection is restored after the refill.
        Dim SelectedCountry As Object = cmbCountry.SelectedItem
        Countries.ShowDialog()
        Populatecountries()
        If SelectedCountry IsNot Nothing Then cmbCountry.SelectedItem = SelectedCountry
    End Sub

    ''' <summary>
    ''' Clears the combo first so that repeated calls, such as after the Countries dialog, do not
    ''' duplicate entries. On an error it shows the message and keeps whatever countries were
    ''' already read.
    ''' </summary>
    Private Sub Populatecountries()
        cmbCountry.Items.Clear()
        cmbCountry.Sorted = True
        Dim dbc As New DBConn
        Try
            dbc.Open()
            Dim drd As Data.SqlServerCe.SqlCeDataReader = dbc.ExecuteReader("Select Country From Countries Order By Country")
            While drd.Read
                cmbCountry.Items.Add(drd("Country"))
            End While
            drd.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dbc.Close()
        End Try
    End Sub
    Private Sub CustomersManager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lets pending window messages be processed before the database reads start.
        System.Windows.Forms.Application.DoEvents()
        Populatecountries()
        Dim dbc As New DBConn
        Try
            dbc.Open()
            Dim drd As Data.SqlServerCe.SqlCeDataReader = dbc.ExecuteReader("Select Name From Customers Where IsActive=1 Order By Name")
            While drd.Read
                ListCustomers.Items.Add(drd("Name"))
            End While
            drd.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dbc.Close()
        End Try

        ' Leaves the form ready to add a new customer, with the code box holding the value from
        ' GetNewCustomerID.
        txtCode.Text = GetNewCustomerID.ToString
    End Sub
    ''' <summary>
    ''' Checks only that code and name are not empty. It stops at the first empty box and focuses it
    ''' so the user can type there.
    ''' </summary>
    Public Function ValidateControls() As Boolean
        If txtCode.Text = "" Then
            MsgBox("Please enter customer code")
            txtCode.Focus()
            Return False
        End If

        If txtName.Text = "" Then
            MsgBox("Please enter customer name")
            txtName.Focus()
            Return False
        End If
        Return True
    End Function
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If ValidateControls() = False Then Exit Sub
        Dim dbc As New DBConn
        Try
            dbc.Open()
            dbc.ExecuteNonQuery(GetCommand_Customers_Insert(txtCode.Text, txtName.Text, txtVehicleNo.Text, txtContactPerson.Text, txtTel.Text, txtFax.Text, txtMobile.Text, txtAddress.Text, txtCity.Text, cmbCountry.SelectedItem, txtWebsite.Text, txtEmail.Text, txtRemarks.Text, 0, 1, Now), True)
            ' The new name is appended rather than the list being reloaded, so it stays at the end
            ' until the form loads again.
            ListCustomers.Items.Add(txtName.Text)
            MsgBox("Customer Added")
        Catch ex As Exception
            ' A duplicate code or name is recognised only by the start of the exception message.
            ' Any other failure shows the raw message.
            If ex.Message.StartsWith("Violation of PRIMARY KEY") Or ex.Message.StartsWith("Violation of UNIQUE KEY") Then
                MsgBox("Either code or name already exists. Please choose some other.")
            Else
                MsgBox(ex.Message)
            End If
        Finally
            dbc.Close()
        End Try
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ValidateControls() = False Then Exit Sub
        ' A selection is required because the selected name, not the code box, is passed first to
        ' the update command.
        If ListCustomers.SelectedIndex < 0 Then MsgBox("Please select the customer to be updated.") : Exit Sub
        Dim dbc As New DBConn
        Try
            dbc.Open()
            dbc.ExecuteNonQuery(GetCommand_Customers_Update(ListCustomers.SelectedItem, txtCode.Text, txtName.Text, txtVehicleNo.Text, txtContactPerson.Text, txtTel.Text, txtFax.Text, txtMobile.Text, txtAddress.Text, txtCity.Text, cmbCountry.SelectedItem, txtWebsite.Text, txtEmail.Text, txtRemarks.Text, Now), True)
            ' When the name changed, the entry is replaced at the same index so that later updates
            ' and deletions use the new name.
            If txtName.Text <> ListCustomers.SelectedItem Then
                Dim idx As Integer = ListCustomers.SelectedIndex
                ListCustomers.Items.RemoveAt(idx)
                ListCustomers.Items.Insert(idx, txtName.Text)
            End If
            MsgBox("Customer Updated")
        Catch ex As Exception
            If ex.Message.StartsWith("Violation of PRIMARY KEY") Or ex.Message.StartsWith("Violation of UNIQUE KEY") Then
                MsgBox("Either code or name already exists. Please choose some other.")
            Else
                MsgBox(ex.Message)
            End If
        Finally
            dbc.Close()
        End Try
    End Sub

    Private Sub ListCustomers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListCustomers.SelectedIndexChanged
        Dim dbc As New DBConn
        Try
            dbc.Open()
            ' Apostrophes are doubled so that names containing them still match, e.g. Joe's Garage
            ' becomes 'Joe''s Garage'.
            Dim drd As Data.SqlServerCe.SqlCeDataReader = dbc.ExecuteReader("Select * from Customers Where Name='" & Replace(CStr(ListCustomers.SelectedItem), "'", "''") & "'")
            While drd.Read
                txtCode.Text = drd("Code")
                txtName.Text = drd("Name")
                txtAddress.Text = drd("Address")
                txtCity.Text = drd("City")
                txtContactPerson.Text = drd("ContactPerson")
                txtVehicleNo.Text = drd("VehicleNo")
                txtEmail.Text = drd("Email")
                txtFax.Text = drd("Fax")
                txtMobile.Text = drd("Mobile")
                txtRemarks.Text = drd("Remarks")
                txtTel.Text = drd("Telephone")
                txtWebsite.Text = drd("Website")
                ' A null or empty country clears the combo selection instead of trying to select a
                ' blank item.
                If drd("Country") Is DBNull.Value OrElse drd("Country") = String.Empty Then
                    cmbCountry.SelectedIndex = -1
                Else
                    cmbCountry.SelectedItem = drd("Country")
                End If

                ' Shown with two decimals and group separators, e.g. 1234.5 becomes 1,234.50 under
                ' a culture that groups with commas.
                txtBalance.Text = CDbl(drd("Balance")).ToString("N2")
            End While
            drd.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dbc.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Dropping the list selection raises the selection handler, and the boxes are cleared after
    ''' it, so they end up blank either way. The new code then puts the form back into add mode.
    ''' </summary>
    Public Sub ResetControls()
        ListCustomers.SelectedIndex = -1
        txtCode.Text = ""
        txtName.Text = ""
        txtAddress.Text = ""
        txtCity.Text = ""
        txtContactPerson.Text = ""
        txtVehicleNo.Text = ""
        txtEmail.Text = ""
        txtFax.Text = ""
        txtMobile.Text = ""
        txtRemarks.Text = ""
        txtTel.Text = ""
        txtWebsite.Text = ""
        cmbCountry.SelectedIndex = -1
        txtBalance.Text = ""
        txtCode.Text = GetNewCustomerID.ToString
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ResetControls()
    End Sub
    ''' <summary>
    ''' Unions the customer codes from Sales and SaleReturn and asks for one match. Any non-Nothing
    ''' result counts as a reference. If the query fails, it shows the message and returns False.
    ''' </summary>
    Private Function HasReferences(ByVal Code As String) As Boolean
        Dim ret As Boolean = False
        Dim dbc As New DBConn
        Try
            dbc.Open()
            If dbc.ExecuteScalar("Select Top 1 CustomerCode From (Select CustomerCode From Sales Union All Select CustomerCode From SaleReturn) T Where CustomerCode='" & Replace(Code, "'", "''") & "'") Is Nothing = False Then
                ret = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dbc.Close()
        End Try
        Return ret
    End Function
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ListCustomers.SelectedIndex > -1 Then
            ' References are checked before the confirmation prompt, so a customer in use is
            ' refused without asking.
            If HasReferences(txtCode.Text) = True Then
                MsgBox("This Customer cannot be deleted as it has active references.")
                Exit Sub
            End If

            Dim dbc As New DBConn
            Try
                dbc.Open()
                ' If the user answers No, nothing changes, and the Finally block still closes the
                ' connection that was opened.
                If MsgBox("Selected customer would be deleted. Proceed?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' Passing 0 to the activation command takes the customer out of the IsActive=1
                    ' set that the load query lists.
                    dbc.ExecuteNonQuery(GetCommand_Customers_SetActivation(ListCustomers.SelectedItem, 0), True)
                    ' The entry is removed before ResetControls runs, so the reset does not reload
                    ' the deleted customer.
                    ListCustomers.Items.RemoveAt(ListCustomers.SelectedIndex)
                    Call ResetControls()
                    MsgBox("Customer Deleted")
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                dbc.Close()
            End Try
        End If
    End Sub

    Private Sub txtSelectCustomer_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSelectCustomer.GotFocus
        ' Clears the prompt text on first focus so that typing starts from an empty box.
        If txtSelectCustomer.Text = "<Select Customer by Typing the Name>" Then
            txtSelectCustomer.Text = ""
        End If
    End Sub

    Private Sub txtSelectCustomer_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSelectCustomer.KeyUp
        Try
            If txtSelectCustomer.Text <> "<Select Customer by Typing the Name>" Then
                ' FindString selects the first name beginning with the typed text, or -1 if none
                ' does, which clears the selection. The selection change then loads that customer
                ' into the boxes.
                ListCustomers.SelectedIndex = ListCustomers.FindString(txtSelectCustomer.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub
End Class
