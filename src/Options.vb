''' <summary>
''' Loads and saves the application's settings, which are kept as name/value rows in an Options
''' table, to and from this form's controls. Options_Load opens one DBConn, reads each setting by
''' its name into a text box, radio button or check box, and closes the connection in Finally.
''' Button4_Click checks Expiry Days first. It then handles each setting in the same order, updating
''' the row when found or inserting a new name/value row otherwise, and turns radio and check states
''' into text first. Both handlers use the same setting names and stored strings, so a change to one
''' must be matched in the other.
''' </summary>
Public Class Options

    ''' <summary>
    ''' Runs when the form loads, so the controls show stored values before any edit. If an
    ''' exception is thrown, its message is shown and the controls not yet reached keep their
    ''' design-time values.
    ''' </summary>
    Private Sub Options_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim Data_Conn As New DBConn()
        Dim sSQL As String = ""
        Dim myret As Object

        Try

            Data_Conn.Open()

            ' Each text setting is read by its Name key. The category and flag settings further
            ' down are stored as text and decoded after reading.
            sSQL = "Select Value From Options Where Name='ExpiryDays' "
            txtExpiryDays.Text = Data_Conn.ExecuteScalar(sSQL)

            sSQL = "Select Value From Options Where Name='BusinessTitle' "
            txtBusinessTitle.Text = Data_Conn.ExecuteScalar(sSQL)

            sSQL = "Select Value From Options Where Name='AddressLine1' "
            txtAddressLine1.Text = Data_Conn.ExecuteScalar(sSQL)

            sSQL = "Select Value From Options Where Name='AddressLine2' "
            txtAddressLine2.Text = Data_Conn.ExecuteScalar(sSQL)

            sSQL = "Select Value From Options Where Name='LicenseNo' "
            txtLicenseNo.Text = Data_Conn.ExecuteScalar(sSQL)

            sSQL = "Select Value From Options Where Name='Discount' "
            txtDiscount.Text = Data_Conn.ExecuteScalar(sSQL)


            sSQL = "Select Value From Options Where Name='Terms' "
            txtTerms.Text = Data_Conn.ExecuteScalar(sSQL)

            sSQL = "Select Value From Options Where Name='BusinessCategory' "
            myret = Data_Conn.ExecuteScalar(sSQL)

            ' A missing row defaults to General Store. Any stored value other than exactly
            ' "General Store", such as "Pharmacy" or a misspelling, selects Pharmacy.
            If myret Is Nothing OrElse myret.ToString = "General Store" Then
                rdGeneralStore.Checked = True
            Else
                rdPharmacy.Checked = True
            End If


            sSQL = "Select Value From Options Where Name='LoginScreen' "
            myret = Data_Conn.ExecuteScalar(sSQL)

            ' The save handler stores this as "1" or "0". A missing row or "0" leaves the login
            ' screen off, and any other value turns it on.
            If myret Is Nothing OrElse myret.ToString = "0" Then
                chkLoginScreen.Checked = False
            Else
                chkLoginScreen.Checked = True
            End If

            sSQL = "Select Value From Options Where Name='TutorialShow' "
            myret = Data_Conn.ExecuteScalar(sSQL)

            ' Unlike LoginScreen, a missing row turns the tutorial on. Only a value other than
            ' "1", such as "0", leaves it unchecked.
            If myret Is Nothing OrElse myret.ToString = "1" Then
                chkTutorialShow.Checked = True
            Else
                chkTutorialShow.Checked = False
            End If

            sSQL = "Select Value From Options Where Name='AlertsShow' "
            myret = Data_Conn.ExecuteScalar(sSQL)
            ' Same default-on rule as TutorialShow: Nothing or "1" checks the box.
            If myret Is Nothing OrElse myret.ToString = "1" Then
                chkAlertsShow.Checked = True
            Else
                chkAlertsShow.Checked = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs on success and on failure, so the connection is closed even when a read throws.
            Data_Conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Writes every setting from the form back to the Options table. ApplyBusinessCategory is
    ''' called only after all writes have completed without an exception.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim Data_Conn As New DBConn()
        Dim sSQL As String = ""
        Dim ExpiryDays, BusinessTitle, AddressLine1, AddressLine2, LicenseNo, Terms, Discount, BusinessCategory, LoginScreen, TutorialShow, AlertsShow As String

        ' Only Expiry Days is checked before writing. On failure the handler returns before the
        ' connection opens, so nothing is saved.
        If mdlGeneral.IsNumeric(txtExpiryDays.Text) = False Then
            MsgBox("Please enter numeric value for Expiry Days")
            txtExpiryDays.Focus()
            Exit Sub
        End If

        Try

            ' Each setting below follows one pattern. A Nothing result from the lookup is taken to
            ' mean no row exists, so the value is inserted; otherwise the existing row is updated.
            Data_Conn.Open()

            'Expiry Alert
            If Not Data_Conn.ExecuteScalar("Select Value From Options Where Name='ExpiryDays' ") Is Nothing Then
                ' Replace doubles single quotes so the text stays one SQL literal. For example,
                ' A'B is sent as 'A''B', which the database stores as A'B.
                Data_Conn.ExecuteNonQuery("Update Options set Value='" & Replace(Me.txtExpiryDays.Text, "'", "''") & "' Where Name='ExpiryDays'")
            Else
                ' The insert gives its values by position, name first and then value, with no
                ' column list.
                Data_Conn.ExecuteNonQuery("Insert Into Options Values('ExpiryDays','" & Replace(Me.txtExpiryDays.Text, "'", "''") & "')")
            End If

            If Not Data_Conn.ExecuteScalar("Select Value From Options Where Name='BusinessTitle' ") Is Nothing Then
                Data_Conn.ExecuteNonQuery("Update Options set Value='" & Replace(Me.txtBusinessTitle.Text, "'", "''") & "' Where Name='BusinessTitle'")
            Else
                Data_Conn.ExecuteNonQuery("Insert Into Options Values('BusinessTitle','" & Replace(Me.txtBusinessTitle.Text, "'", "''") & "')")
            End If

            If Not Data_Conn.ExecuteScalar("Select Value From Options Where Name='AddressLine1' ") Is Nothing Then
                Data_Conn.ExecuteNonQuery("Update Options set Value='" & Replace(Me.txtAddressLine1.Text, "'", "''") & "' Where Name='AddressLine1'")
            Else
                Data_Conn.ExecuteNonQuery("Insert Into Options Values('AddressLine1','" & Replace(Me.txtAddressLine1.Text, "'", "''") & "')")
            End If

            If Not Data_Conn.ExecuteScalar("Select Value From Options Where Name='AddressLine2' ") Is Nothing Then
                Data_Conn.ExecuteNonQuery("Update Options set Value='" & Replace(Me.txtAddressLine2.Text, "'", "''") & "' Where Name='AddressLine2'")
            Else
                Data_Conn.ExecuteNonQuery("Insert Into Options Values('AddressLine2','" & Replace(Me.txtAddressLine2.Text, "'", "''") & "')")
            End If

            If Not Data_Conn.ExecuteScalar("Select Value From Options Where Name='LicenseNo' ") Is Nothing Then
                Data_Conn.ExecuteNonQuery("Update Options set Value='" & Replace(Me.txtLicenseNo.Text, "'", "''") & "' Where Name='LicenseNo'")
            Else
                Data_Conn.ExecuteNonQuery("Insert Into Options Values('LicenseNo','" & Replace(Me.txtLicenseNo.Text, "'", "''") & "')")
            End If

            If Not Data_Conn.ExecuteScalar("Select Value From Options Where Name='Discount' ") Is Nothing Then
                Data_Conn.ExecuteNonQuery("Update Options set Value='" & Replace(Me.txtDiscount.Text, "'", "''") & "' Where Name='Discount'")
            Else
                Data_Conn.ExecuteNonQuery("Insert Into Options Values('Discount','" & Replace(Me.txtDiscount.Text, "'", "''") & "')")
            End If

            If Not Data_Conn.ExecuteScalar("Select Value From Options Where Name='Terms' ") Is Nothing Then
                Data_Conn.ExecuteNonQuery("Update Options set Value='" & Replace(Me.txtTerms.Text, "'", "''") & "' Where Name='Terms'")
            Else
                Data_Conn.ExecuteNonQuery("Insert Into Options Values('Terms','" & Replace(Me.txtTerms.Text, "'", "''") & "')")
            End If

            ' The radio choice becomes the same strings Options_Load compares against, so saving
            ' and then reloading selects the same button.
            If rdGeneralStore.Checked = True Then
                BusinessCategory = "General Store"
            Else
                BusinessCategory = "Pharmacy"
            End If

            If Not Data_Conn.ExecuteScalar("Select Value From Options Where Name='BusinessCategory' ") Is Nothing Then
                ' The category and the flag values below come from fixed strings, not typed text,
                ' so they are concatenated without quote doubling.
                Data_Conn.ExecuteNonQuery("Update Options set Value='" & BusinessCategory & "' Where Name='BusinessCategory'")
            Else
                Data_Conn.ExecuteNonQuery("Insert Into Options Values('BusinessCategory','" & BusinessCategory & "')")
            End If

            If chkLoginScreen.Checked = True Then
                LoginScreen = "1"
            Else
                LoginScreen = "0"
            End If

            If Not Data_Conn.ExecuteScalar("Select Value From Options Where Name='LoginScreen' ") Is Nothing Then
                Data_Conn.ExecuteNonQuery("Update Options set Value='" & LoginScreen & "' Where Name='LoginScreen'")
            Else
                Data_Conn.ExecuteNonQuery("Insert Into Options Values('LoginScreen','" & LoginScreen & "')")
            End If

            If chkTutorialShow.Checked = True Then
                TutorialShow = "1"
            Else
                TutorialShow = "0"
            End If

            If Not Data_Conn.ExecuteScalar("Select Value From Options Where Name='TutorialShow' ") Is Nothing Then
                Data_Conn.ExecuteNonQuery("Update Options set Value='" & TutorialShow & "' Where Name='TutorialShow'")
            Else
                Data_Conn.ExecuteNonQuery("Insert Into Options Values('TutorialShow','" & TutorialShow & "')")
            End If

            If chkAlertsShow.Checked = True Then
                AlertsShow = "1"
            Else
                AlertsShow = "0"
            End If

            If Not Data_Conn.ExecuteScalar("Select Value From Options Where Name='AlertsShow' ") Is Nothing Then
                Data_Conn.ExecuteNonQuery("Update Options set Value='" & AlertsShow & "' Where Name='AlertsShow'")
            Else
                Data_Conn.ExecuteNonQuery("Insert Into Options Values('AlertsShow','" & AlertsShow & "')")
            End If

            ' The confirmation appears before ApplyBusinessCategory runs. If an earlier statement
            ' throws, rows already written stay written, the rest are skipped, and neither of
            ' these lines runs.
            MsgBox("Options Updated.")
            ApplyBusinessCategory()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Closes the connection whether the save finished or stopped partway.
            Data_Conn.Close()
        End Try

    End Sub

End Class
