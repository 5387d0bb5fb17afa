' A Windows form for maintaining products stored in a SQL Server Compact database. It lists active
' product names, loads a product's fields when one is selected, and adds, updates or deletes rows
' through command builders on cmd. The company, category and unit combos are filled from their own
' tables on load and refilled after their editor dialogs close. Each database action opens its own
' DBConn and closes it in a Finally block. The list text doubles as the product key, because
' selection, update, delete and reference checks all locate the row by Name.
Imports DevExpress.XtraEditors
Imports System.Data.SqlServerCe
Public Class ProductsManager
    ''' <summary>
    ''' Reader shared by Load and the selection handler; the Populate methods declare their own
    ''' local reader instead.
    ''' </summary>
    Dim rdr As SqlCeDataReader
    ''' <summary>
    ''' Combos are filled before the product list so that a later selection can match stored
    ''' company, category and unit values against their items. The defaults 0 and 10 are repeated in
    ''' ResetControls, so keep the two in step.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Application.DoEvents()
        PopulateCompanies()
        PopulateCategories()
        PopulateUnits()

        txtSalePriceLoose.Text = "0"
        txtMinimumStockLevel.Text = "10"
        Dim conn As New DBConn
        Try
            conn.Open()
            ' Only rows with IsActive=1 appear, ordered by name.
            rdr = conn.ExecuteReader("Select Name From ProductsManager Where IsActive=1 Order By Name")
            While rdr.Read()
                ListProducts.Items.Add(rdr("Name"))
            End While
            rdr.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn.Close()
        End Try
        ' Pre-fills a fresh product code so the form starts ready for an insert.
        txtCode.Text = GetNewProductID.ToString
    End Sub

    ''' <summary>
    ''' Updates the selected product. The old name from the list is passed first to identify the
    ''' row, so renaming writes the new name onto the row found by the old one. The literals "1X1"
    ''' and -1 are passed as given.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Not ValidateControls() Then Return
        If ListProducts.SelectedIndex < 0 Then
            MsgBox("Please select the product to be updated.")
            Return
        End If

        Dim conn As New DBConn
        Try
            conn.Open()
            conn.ExecuteNonQuery(cmd.GetCommand_ProductsManager_Update(ListProducts.SelectedItem, txtName.Text, cmbCompany.SelectedItem, cmbCategory.SelectedItem, "1X1", txtSalePriceLoose.Text, -1, txtDescription.Text, txtSpecs.Text, Date.Now, txtMinimumStockLevel.Text, txtBarcode.Text.Trim, cmbUnits.SelectedItem), True)
            ' A rename replaces the list entry at the same index, so the product keeps its place
            ' in the list.
            If txtName.Text <> ListProducts.SelectedItem Then
                Dim i As Integer = ListProducts.SelectedIndex
                ListProducts.Items.RemoveAt(i)
                ListProducts.Items.Insert(i, txtName.Text)
            End If
            MsgBox("Product Updated")
        Catch ex As Exception
            ' Duplicate code or name is recognised only by the exception message prefix. Any other
            ' error is shown as raw text.
            If ex.Message.StartsWith("Violation of PRIMARY KEY") Or ex.Message.StartsWith("Violation of UNIQUE KEY") Then
                MsgBox("Either code or name already exists. Please choose some other.")
            Else
                MsgBox(ex.Message)
            End If
        Finally
            conn.Close()
        End Try

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure, focusing the offending control. The
    ''' barcode lookup runs before any check, so it also happens when the code box is empty. The
    ''' current code is passed along with the barcode, and any non-Nothing result is the text shown
    ''' in brackets.
    ''' </summary>
    Function ValidateControls() As Boolean
        Dim barCode As String = mdlGeneral.BarcodeExists(txtBarcode.Text, txtCode.Text)

        If txtCode.Text = "" Then
            MsgBox("Please enter Product Code")
            txtCode.Focus()
            Return False
        End If
        If txtName.Text = "" Then
            MsgBox("Please enter Product Name")
            txtName.Focus()
            Return False
        End If
        If cmbCompany.SelectedIndex = -1 Then
            MsgBox("Please choose some Company")
            cmbCompany.Focus()
            Return False
        End If
        If cmbCategory.SelectedIndex = -1 Then
            MsgBox("Please choose some Category")
            cmbCategory.Focus()
            Return False
        End If
        If cmbUnits.SelectedIndex = -1 Then
            MsgBox("Please choose some Unit")
            cmbUnits.Focus()
            Return False
        End If

        ' Minimum stock is tested for empty text separately. Sale price has no such test, so an
        ' empty price is judged by mdlGeneral.IsNumeric alone.
        If txtMinimumStockLevel.Text = "" Or Not mdlGeneral.IsNumeric(txtMinimumStockLevel.Text) Then
            MsgBox("Please enter Minimum Stock Level in proper format")
            txtMinimumStockLevel.Focus()
            Return False
        End If

        If Not mdlGeneral.IsNumeric(txtSalePriceLoose.Text) Then
            MsgBox("Please enter Sales Price in proper format")
            txtSalePriceLoose.Focus()
            Return False
        End If

        ' A barcode is rejected only when it is non-blank after trimming and the lookup returned
        ' something. A blank barcode always passes.
        If txtBarcode.Text.Trim <> String.Empty And barCode IsNot Nothing Then
            MsgBox("This barcode already exists for [" & barCode & "]")
            mdlGeneral.SetFocusWithTextSelected(txtBarcode)
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Draws random barcodes until BarcodeExists returns Nothing for the current code, and shows
    ''' each candidate in the box as it goes. There is no limit on attempts.
    ''' </summary>
    Sub GetNewBarcode()
        Dim barCode As String = mdlGeneral.GetRandomBarcode
        txtBarcode.Text = barCode
        While mdlGeneral.BarcodeExists(barCode, txtCode.Text) IsNot Nothing
            barCode = mdlGeneral.GetRandomBarcode()
            txtBarcode.Text = barCode
        End While
    End Sub
    ''' <summary>
    ''' Inserts a new product after validation. The expires checkbox is stored as 1 or 0, and the
    ''' remaining numeric literals are passed as given. The new name is appended to the end of the
    ''' list rather than inserted in sorted order.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If Not ValidateControls() Then Return
        Dim conn As New DBConn
        Try
            conn.Open()
            conn.ExecuteNonQuery(cmd.GetCommand_ProductsManager_Insert(txtCode.Text, txtName.Text, cmbCompany.SelectedItem, cmbCategory.SelectedItem, "1X1", 0, 0, 0, 0, txtSalePriceLoose.Text, 0, txtDescription.Text, txtSpecs.Text, 1, Date.Now, txtMinimumStockLevel.Text, IIf(chkExpires.Checked, 1, 0), txtBarcode.Text.Trim, cmbUnits.SelectedItem), True)
            ListProducts.Items.Add(txtName.Text)
            MsgBox("Product Added")
        Catch ex As Exception
            If ex.Message.StartsWith("Violation of PRIMARY KEY") Or ex.Message.StartsWith("Violation of UNIQUE KEY") Then
                MsgBox("Either code or name already exists. Please choose some other.")
            Else
                MsgBox(ex.Message)
            End If
        Finally
            conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Loads the row whose Name equals the selected item, with single quotes doubled so the name
    ''' fits inside the SQL string literal.
    ''' </summary>
    Private Sub ListProducts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListProducts.SelectedIndexChanged
        Dim conn As New DBConn
        Dim charsToTrim() As Char = {"x", "X"}
        Try
            conn.Open()
            rdr = conn.ExecuteReader("Select * from ProductsManager Where Name='" & Replace(CStr(ListProducts.SelectedItem), "'", "''") & "'")
            While rdr.Read()
                txtCode.Text = rdr("Code")
                txtName.Text = rdr("Name")
                ' The combo is set only when the stored value is one of its loaded items;
                ' otherwise it is cleared so no earlier selection lingers.
                If rdr("Company") Is Nothing Or Not cmbCompany.Items.Contains(rdr("Company")) Then
                    cmbCompany.SelectedIndex = -1
                Else
                    cmbCompany.SelectedItem = rdr("Company")
                End If
                If rdr("Category") Is Nothing Or Not cmbCategory.Items.Contains(rdr("Category")) Then
                    cmbCategory.SelectedIndex = -1
                Else
                    cmbCategory.SelectedItem = rdr("Category")
                End If
                If rdr("Unit") Is Nothing Or Not cmbUnits.Items.Contains(rdr("Unit")) Then
                    cmbUnits.SelectedIndex = -1
                Else
                    cmbUnits.SelectedItem = rdr("Unit")
                End If

                ' Monetary values are shown with two decimals. For example, 1234.5 is shown as
                ' 1,234.50 under a culture with comma grouping.
                txtValue.Text = CType(rdr("CurrentValue"), Double).ToString("N2")
                txtStockLoose.Text = CType(rdr("CurrentStockLoose"), Long)
                ' Average cost is value divided by loose stock; for example, value 250 and stock
                ' 20 give 12.50. Zero stock shows 0.00 instead of dividing.
                If CType(rdr("CurrentStockLoose"), Double) <> 0 Then
                    txtAvgCostLoose.Text = (CType(rdr("CurrentValue"), Double) / CType(rdr("CurrentStockLoose"), Double)).ToString("N2")
                Else
                    txtAvgCostLoose.Text = "0.00"
                End If
                txtLastPurchasePriceLoose.Text = CType(rdr("LastPurchasePriceLoose"), Double).ToString("N2")
                ' The sale price box shows the last sale price, and this is the value Update sends
                ' back.
                txtSalePriceLoose.Text = CType(rdr("LastSalePriceLoose"), Double).ToString("N2")
                txtDescription.Text = rdr("Description")
                txtSpecs.Text = rdr("Specification")
                ' A null barcode column is shown as an empty box.
                txtBarcode.Text = If(rdr("Barcode") Is DBNull.Value, "", rdr("Barcode"))
                txtMinimumStockLevel.Text = rdr("MinimumStockLevelPack")
                ' Expires is locked once an existing product is loaded, since Update does not send
                ' it. ResetControls unlocks it for new entries.
                chkExpires.Enabled = False
                chkExpires.Checked = IIf(rdr("Expires") = 1, True, False)
            End While
            rdr.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn.Close()
        End Try
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ResetControls()
    End Sub
    ''' <summary>
    ''' The list selection is cleared first, so any fields the selection handler fills are
    ''' overwritten by the lines below. A new code is fetched so the form is ready for an insert.
    ''' </summary>
    Sub ResetControls()
        ListProducts.SelectedIndex = -1
        txtCode.Text = ""
        txtName.Text = ""
        cmbCompany.SelectedIndex = -1
        cmbCategory.SelectedIndex = -1
        cmbUnits.SelectedIndex = -1
        txtDescription.Text = ""
        txtSpecs.Text = ""
        txtValue.Text = ""
        txtStockLoose.Text = ""
        txtLastPurchasePriceLoose.Text = ""
        txtSalePriceLoose.Text = "0"
        txtAvgCostLoose.Text = ""
        txtName.ReadOnly = False
        txtBarcode.Focus()
        txtCode.Text = GetNewProductID.ToString
        txtBarcode.Text = ""
        chkExpires.Enabled = True
        txtMinimumStockLevel.Text = "10"
    End Sub

    ''' <summary>
    ''' The reference check runs before the confirmation prompt. The connection is already open
    ''' while the prompt waits for an answer.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ListProducts.SelectedIndex > -1 Then
            If HasReferences(ListProducts.SelectedItem) Then
                MsgBox("This Product cannot be deleted as it has active references.")
                Return
            End If
            Dim conn As New DBConn
            Try
                conn.Open()
                If MsgBox("Selected product will be deleted. Proceed?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    conn.ExecuteNonQuery(cmd.GetCommand_ProductsManager_Delete(ListProducts.SelectedItem), True)
                    ' The list entry is removed before ResetControls clears the selection and the
                    ' fields.
                    ListProducts.Items.RemoveAt(ListProducts.SelectedIndex)
                    ResetControls()
                    MsgBox("Product deleted")
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                conn.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Finds the product code by name, then reports True if any PurchaseBillDetail row uses that
    ''' code. On an error the message is shown and the result stays False, so the delete goes on to
    ''' the confirmation prompt.
    ''' </summary>
    Private Function HasReferences(ByVal Name As String) As Boolean
        HasReferences = False
        Dim conn As New DBConn
        Try
            conn.Open()
            Dim code As String = conn.ExecuteScalar("Select TOP 1 Code From ProductsManager Where Name='" & Replace(Name, "'", "''") & "'")
            If conn.ExecuteScalar("Select Top 1 ProductCode From PurchaseBillDetail Where ProductCode='" & code & "'") IsNot Nothing Then Return True
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Refilling after the dialog clears the combo, so the current company selection is lost.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Companies.ShowDialog()
        PopulateCompanies()
    End Sub
    ''' <summary>
    ''' PopulateCategories and PopulateUnits follow the same pattern on their own tables.
    ''' </summary>
    Private Sub PopulateCompanies()
        cmbCompany.Items.Clear()
        ' Sorted keeps items alphabetical, so entries stay ordered independently of the query's
        ' Order By.
        cmbCompany.Sorted = True
        Dim conn As New DBConn
        Try
            conn.Open()
            Dim rdr As SqlCeDataReader = conn.ExecuteReader("Select Company From Companies Order By Company")
            While rdr.Read()
                cmbCompany.Items.Add(rdr("Company"))
            End While
            rdr.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn.Close()
        End Try
    End Sub
    Private Sub PopulateCategories()
        cmbCategory.Items.Clear()
        cmbCategory.Sorted = True
        Dim conn As New DBConn
        Try
            conn.Open()
            Dim rdr As SqlCeDataReader = conn.ExecuteReader("Select Category From Categories Order By Category")
            While rdr.Read()
                cmbCategory.Items.Add(rdr("Category"))
            End While
            rdr.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn.Close()
        End Try
    End Sub
    Private Sub PopulateUnits()
        cmbUnits.Items.Clear()
        cmbUnits.Sorted = True
        Dim conn As New DBConn
        Try
            conn.Open()
            Dim rdr As SqlCeDataReader = conn.ExecuteReader("Select Unit From Units Order By Unit")
            While rdr.Read()
                cmbUnits.Items.Add(rdr("Unit"))
            End While
            rdr.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Removes the placeholder prompt when the box gains focus, so typing starts from empty.
    ''' </summary>
    Private Sub txtSelectProduct_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSelectProduct.GotFocus
        If txtSelectProduct.Text = "<Select Product by Typing the Name>" Then
            txtSelectProduct.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' FindString selects the first item that starts with the typed text, which triggers the
    ''' selection handler to load it. If nothing matches it returns -1 and the selection is cleared.
    ''' </summary>
    Private Sub txtSelectProduct_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSelectProduct.KeyUp
        Try
            If txtSelectProduct.Text <> "<Select Product by Typing the Name>" Then ListProducts.SelectedIndex = ListProducts.FindString(txtSelectProduct.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub txtSelectProduct_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSelectProduct.TextChanged

    End Sub

    ''' <summary>
    ''' Category dialog, then refills the category combo, which also clears its selection.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Categories.ShowDialog()
        PopulateCategories()
    End Sub

    ''' <summary>
    ''' Unit dialog, then refills the unit combo, which also clears its selection.
    ''' </summary>
    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Units.ShowDialog()
        PopulateUnits()
    End Sub

    ''' <summary>
    ''' Generates a barcode that is not in use for the current code.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        GetNewBarcode()
    End Sub
End Class
