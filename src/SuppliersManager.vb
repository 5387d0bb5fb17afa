' Lets the user add, edit, deactivate and browse suppliers, keeping a list of active supplier
' names in sync with the Suppliers table. Selecting a name in the list loads that row into the
' edit fields, and typing in the search box moves that selection. Add, update and delete write
' through commands built by cmd and run on a DBConn that each handler opens and closes in its own
' Finally block. The supplier name is the key used between the list and the database, so list
' items must stay equal to stored names. After load or reset, the code box holds a value from
' GetNewSupplierID.
Imports System.Data.SqlServerCe
Public Class SuppliersManager

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The dialog may change the country list, so the combo is refilled afterwards. The current
        ' country selection is restored after the refill.
        Dim SelectedCountry As Object = cmbCountry.SelectedItem
        Countries.ShowDialog()
        Populatecountries()
        If SelectedCountry IsNot Nothing Then cmbCountry.SelectedItem = SelectedCountry
    End Sub

    Private Sub Populatecountries()
        cmbCountry.Items.Clear()
        ' With Sorted set, the combo orders items itself, whatever order the reader returns them
        ' in.
        cmbCountry.Sorted = True

        Dim DB As New DBConn

        Try
            DB.Open()
            Dim drTemp As SqlCeDataReader = DB.ExecuteReader("Select Country From Countries Order By Country")
            While drTemp.Read
                cmbCountry.Items.Add(drTemp("Country"))
            End While
            drTemp.Close()

        Catch ex As Exception
            ' On failure the combo is left empty or partly filled, and the error text is shown.
            MsgBox(ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        If ValidateControls() = False Then Return

        Dim DB As New DBConn
        Try
            DB.Open()
            ' A new supplier always gets the fixed values 0D and 1 plus the current time, along
            ' with the typed fields.
            DB.ExecuteNonQuery(cmd.GetCommand_Suppliers_Insert(txtCode.Text, txtName.Text, txtContactPerson.Text, txtTel.Text, txtFax.Text, txtMobile.Text, txtAddress.Text, txtCity.Text, cmbCountry.SelectedItem, txtWebsite.Text, txtEmail.Text, txtPaymentTerms.Text, txtDeliveryTerms.Text, txtRemarks.Text, 0D, 1, Now), True)
            ListSuppliers.Items.Add(txtName.Text)
            MsgBox("Supplier Added")
        Catch ex As Exception
            ' The database's own key-violation message text is used to tell a duplicate code or
            ' name from other errors.
            If ex.Message.StartsWith("Violation of PRIMARY KEY") Or ex.Message.StartsWith("Violation of UNIQUE KEY") Then
                MsgBox("Either code or name already exists. Please choose some other.")
            Else
                MsgBox(ex.Message)
            End If
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Only the code and name are required. The first empty one gets a message and the focus, and
    ''' the caller stops on False.
    ''' </summary>
    Public Function ValidateControls() As Boolean
        If txtCode.Text = "" Then
            MsgBox("Please enter supplier code")
            txtCode.Focus()
            Return False
        End If

        If txtName.Text = "" Then
            MsgBox("Please enter supplier name")
            txtName.Focus()
            Return False
        End If

        Return True
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ValidateControls() = False Then Return

        If ListSuppliers.SelectedIndex < 0 Then
            MsgBox("Please select the supplier to be updated.")
            Return
        End If
        Dim DB As New DBConn

        Try
            DB.Open()
            ' The first argument is the name still shown in the list, which picks the stored row
            ' before any rename.
            DB.ExecuteNonQuery(cmd.GetCommand_Suppliers_Update(ListSuppliers.SelectedItem, txtCode.Text, txtName.Text, txtContactPerson.Text, txtTel.Text, txtFax.Text, txtMobile.Text, txtAddress.Text,
                                                               txtCity.Text, cmbCountry.SelectedItem, txtWebsite.Text, txtEmail.Text, txtPaymentTerms.Text, _
                                                               txtDeliveryTerms.Text, txtRemarks.Text, Now), True)
            ' If the name changed, the list entry is replaced at the same index so the list keeps
            ' matching the stored name.
            If txtName.Text <> ListSuppliers.SelectedItem Then
                Dim SelectedIndex As Integer = ListSuppliers.SelectedIndex
                ListSuppliers.Items.RemoveAt(SelectedIndex)
                ListSuppliers.Items.Insert(SelectedIndex, txtName.Text)
            End If
            MsgBox("Supplier Updated")
        Catch ex As Exception
            If ex.Message.StartsWith("Violation of PRIMARY KEY") Or ex.Message.StartsWith("Violation of UNIQUE KEY") Then
                MsgBox("Either code or name already exists. Please choose some other.")
            Else
                MsgBox(ex.Message)
            End If
        Finally
            DB.Close()
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ListSuppliers.SelectedIndex <= -1 Then Return
        'Check for references here and inform user of the same
        If HasReferences(ListSuppliers.SelectedItem) = True Then
            MsgBox("This Supplier cannot be deleted as it has active references.")
            Return
        End If

        Dim DB As New DBConn
        Try
            DB.Open()
            If MsgBox("Selected supplier would be deleted. Proceed?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' The row is passed to the activation command with 0 rather than deleted. The load
                ' query lists only rows with IsActive=1, so it will not reappear after a reload.
                DB.ExecuteNonQuery(cmd.GetCommand_Suppliers_SetActivation(ListSuppliers.SelectedItem, 0), True)
                ListSuppliers.Items.RemoveAt(ListSuppliers.SelectedIndex)
                ResetControls()
                MsgBox("Supplier Deleted")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Resolves the supplier's code from its name, then looks for any PurchaseBill row with that
    ''' code.
    ''' </summary>
    Private Function HasReferences(ByVal Name As String) As Boolean
        Dim Result As Boolean = False
        Dim DB As New DBConn
        Try
            DB.Open()
            ' Single quotes are doubled so a name such as O'Brien fits inside the SQL string
            ' literal.
            Dim Code As String = DB.ExecuteScalar("Select TOP 1 Code From Suppliers Where Name='" & Replace(Name, "'", "''") & "'")
            If DB.ExecuteScalar("Select Top 1 SupplierCode From PurchaseBill Where SupplierCode='" & Replace(Code, "'", "''") & "'") IsNot Nothing Then
                Result = True
            End If

        Catch ex As Exception
            ' If a query fails, Result stays False, so the caller goes on to the delete
            ' confirmation.
            MsgBox(ex.Message)
        Finally
            DB.Close()
        End Try

        Return Result
    End Function

    Public Sub ResetControls()
        ' Clearing the selection first raises SelectedIndexChanged before the fields are blanked,
        ' so any values it loads are overwritten below.
        ListSuppliers.SelectedIndex = -1
        txtCode.Text = ""
        txtName.Text = ""
        txtAddress.Text = ""
        txtCity.Text = ""
        txtContactPerson.Text = ""
        txtDeliveryTerms.Text = ""
        txtEmail.Text = ""
        txtFax.Text = ""
        txtMobile.Text = ""
        txtPaymentTerms.Text = ""
        txtRemarks.Text = ""
        txtTel.Text = ""
        txtWebsite.Text = ""
        cmbCountry.SelectedIndex = -1
        txtBalance.Text = ""
        ' The code box is refilled last, after the clear above, so a fresh code is ready for the
        ' next add.
        txtCode.Text = GetNewSupplierID.ToString
    End Sub

    Private Sub SuppliersManager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lets pending window messages run before the database queries that follow.
        Application.DoEvents()
        ' Countries are loaded before any supplier is selected, so the country combo can match a
        ' stored country.
        Populatecountries()
        Dim DB As New DBConn
        Try
            DB.Open()
            Dim drTemp As SqlCeDataReader = DB.ExecuteReader("Select Name From Suppliers Where IsActive=1 Order By Name")
            While drTemp.Read
                ListSuppliers.Items.Add(drTemp("Name"))
            End While
            drTemp.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DB.Close()
        End Try
        txtCode.Text = GetNewSupplierID.ToString
    End Sub

    Private Sub ListSuppliers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListSuppliers.SelectedIndexChanged
        Dim DB As New DBConn
        Try
            DB.Open()
            ' With no selection, CStr of Nothing gives an empty name, and the fields keep their
            ' values unless a row has an empty name.
            Dim drTemp As SqlCeDataReader = DB.ExecuteReader("Select * from Suppliers Where Name='" + Replace(CStr(ListSuppliers.SelectedItem), "'", "''") + "'")
            ' If more than one row matches the name, each overwrites the fields and the last row
            ' read is what stays shown.
            While drTemp.Read
                txtCode.Text = drTemp("Code")
                txtName.Text = drTemp("Name")
                txtAddress.Text = drTemp("Address")
                txtCity.Text = drTemp("City")
                txtContactPerson.Text = drTemp("ContactPerson")
                txtDeliveryTerms.Text = drTemp("DeliveryTerms")
                txtEmail.Text = drTemp("Email")
                txtFax.Text = drTemp("Fax")
                txtMobile.Text = drTemp("Mobile")
                txtPaymentTerms.Text = drTemp("PaymentTerms")
                txtRemarks.Text = drTemp("Remarks")
                txtTel.Text = drTemp("Telephone")
                txtWebsite.Text = drTemp("Website")
                ' OrElse stops the string comparison from being reached when the column is DBNull.
                If drTemp("Country") Is DBNull.Value OrElse drTemp("Country") = String.Empty Then
                    cmbCountry.SelectedIndex = -1
                Else
                    cmbCountry.SelectedItem = drTemp("Country")
                End If
                ' The stored balance is shown with its sign flipped in two-decimal N2 format, e.g.
                ' -1250.5 shows as 1,250.50 under a culture with comma grouping.
                txtBalance.Text = (CDbl(drTemp("Balance")) * -1).ToString("N2")
            End While
            drTemp.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ResetControls()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub txtSelectSupplier_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSelectSupplier.GotFocus
        ' Removes the placeholder text when the box gets focus, so typing starts from an empty
        ' box.
        If txtSelectSupplier.Text = "<Select Supplier by Typing the Name>" Then
            txtSelectSupplier.Text = ""
        End If
    End Sub

    Private Sub txtSelectSupplier_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSelectSupplier.KeyUp
        Try
            If txtSelectSupplier.Text <> "<Select Supplier by Typing the Name>" Then
                ' FindString matches the start of an item's text without regard to case and
                ' returns -1 when nothing matches, which clears the selection. Each selection
                ' change reloads the fields from the database.
                ListSuppliers.SelectedIndex = ListSuppliers.FindString(txtSelectSupplier.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
