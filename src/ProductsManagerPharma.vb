''' <summary>
''' Product maintenance form for the pharmacy. Like ProductsManager, but a product has a pack
''' quantity ("AxB": A x B loose units make one pack), loose and pack prices, a formulation
''' (stored as Specification) and a shelf (stored as Description). Delete deactivates the product.
''' </summary>
Public Class ProductsManagerPharma
    ''' <summary>
    ''' Shared by the form's load and the list's selection handler. Each opens, reads and closes it
    ''' within its own connection, while PopulateCombo uses a local reader of the same name.
    ''' </summary>
    Dim rdr As SqlCeDataReader
    Private Sub ProductsManagerPharma_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lets the form handle pending window messages, such as painting, before the queries below
        ' run.
        Application.DoEvents()
        PopulateCompanies()
        PopulateCategories()
        PopulateUnits()

        ' These defaults match the ones ResetControls restores.
        txtPackQuantity.Text = "1x1"
        txtSalePriceLoose.Text = "0"
        txtSalePricePack.Text = "0"
        txtMinimumStockLevel.Text = "10"
        Dim conn As New DBConn
        Try
            conn.Open()
            ' The list holds only active product names, ordered by name. Every other handler finds
            ' a product by the name in this list.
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
        ' Only a starting value: choosing a product overwrites it with the stored code, and
        ' ResetControls asks for a new one.
        txtCode.Text = GetNewProductID.ToString
    End Sub

    ''' <summary>
    ''' Updates the product chosen in the list. The selected name is passed as the key, so the name
    ''' itself can change. The main row and the Barcode and Unit columns are written in one
    ''' transaction, so if either write fails, both are rolled back.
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
            conn.BeginTransaction()
            conn.ExecuteNonQuery(cmd.GetCommand_ProductsManager_Update(ListProducts.SelectedItem, txtName.Text, cmbCompany.SelectedItem, cmbCategory.SelectedItem, txtPackQuantity.Text.Trim, txtSalePriceLoose.Text, txtSalePricePack.Text, txtDescription.Text, txtSpecs.Text, Date.Now, txtMinimumStockLevel.Text), True)
            SaveBarcodeAndUnit(conn)
            conn.CommitTransaction()
            ' The entry is replaced only when the name changed. RemoveAt and Insert at the same
            ' index keep its place in the list.
            If txtName.Text <> ListProducts.SelectedItem Then
                Dim i As Integer = ListProducts.SelectedIndex
                ListProducts.Items.RemoveAt(i)
                ListProducts.Items.Insert(i, txtName.Text)
            End If
            MsgBox("Product Updated")
        Catch ex As Exception
            conn.RollbackTransaction()
            ShowSaveError(ex)
        Finally
            conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The pharmacy insert and update commands do not write Barcode and Unit, so they are written
    ''' here, on the caller's connection and transaction.
    ''' </summary>
    Private Sub SaveBarcodeAndUnit(ByRef conn As DBConn)
        ' The row is found by txtCode through CLng, so a code that is not a whole number throws
        ' here, and the caller's Catch rolls back the whole save. An empty barcode is stored as
        ' empty text.
        conn.AddParameter("@Barcode", txtBarcode.Text.Trim)
        conn.AddParameter("@Unit", CStr(cmbUnits.SelectedItem))
        conn.AddParameter("@Code", CLng(txtCode.Text))
        conn.ExecuteNonQuery("Update ProductsManager Set Barcode=@Barcode, Unit=@Unit Where Code=@Code")
        ' Clears the three parameters so they are not sent with the caller's next command on the
        ' same connection.
        conn.ClearParameters()
    End Sub

    Private Sub ShowSaveError(ByVal ex As Exception)
        ' Key-violation messages, such as from inserting a code or name that already exists, get a
        ' friendly text. Any other error shows its own message.
        If ex.Message.StartsWith("Violation of PRIMARY KEY") Or ex.Message.StartsWith("Violation of UNIQUE KEY") Then
            MsgBox("Either code or name already exists. Please choose some other.")
        Else
            MsgBox(ex.Message)
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A pack quantity is two whole numbers above zero joined by x or X, such as "10x1".
    ''' </summary>
    Private Function IsValidPackQuantity(ByVal PackQuantity As String) As Boolean
        ' Example: "10x1" splits into "10" and "1" and passes. "10x" leaves an empty part that
        ' fails TryParse. "2x3x4" has three parts. "0x5" fails the above-zero test. Each part is
        ' trimmed, so "10 x 1" also passes.
        Dim CharArr() As Char = {"x", "X"}
        Dim Parts() As String = PackQuantity.Trim.Split(CharArr)
        Dim Part As Integer
        If Parts.Length <> 2 Then Return False
        For Each s As String In Parts
            If Not Integer.TryParse(s.Trim, Part) OrElse Part <= 0 Then Return False
        Next
        Return True
    End Function

    Function ValidateControls() As Boolean
        ' The lookup runs before every other check, even when the barcode box is empty. Only the
        ' last check uses the result, and any non-Nothing result is the text shown in the clash
        ' message.
        Dim barCode As String = mdlGeneral.BarcodeExists(txtBarcode.Text, txtCode.Text)

        ' Checks run in this order and stop at the first failure, focusing the control at fault.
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
        If Not IsValidPackQuantity(txtPackQuantity.Text) Then
            MsgBox("Please enter Pack Quantity in proper format, e.g. 10x1")
            mdlGeneral.SetFocusWithTextSelected(txtPackQuantity)
            Return False
        End If

        ' An empty minimum stock level is rejected outright. Beyond that, only
        ' mdlGeneral.IsNumeric decides what is accepted here and for both sale prices.
        If txtMinimumStockLevel.Text = "" Or Not mdlGeneral.IsNumeric(txtMinimumStockLevel.Text) Then
            MsgBox("Please enter Minimum Stock Level in proper format")
            txtMinimumStockLevel.Focus()
            Return False
        End If

        If Not mdlGeneral.IsNumeric(txtSalePriceLoose.Text) Then
            MsgBox("Please enter Loose Sale Price in proper format")
            txtSalePriceLoose.Focus()
            Return False
        End If
        If Not mdlGeneral.IsNumeric(txtSalePricePack.Text) Then
            MsgBox("Please enter Pack Sale Price in proper format")
            txtSalePricePack.Focus()
            Return False
        End If

        ' An empty barcode is allowed. A clash is reported only when a barcode was typed and the
        ' lookup found a match.
        If txtBarcode.Text.Trim <> String.Empty And barCode IsNot Nothing Then
            MsgBox("This barcode already exists for [" & barCode & "]")
            mdlGeneral.SetFocusWithTextSelected(txtBarcode)
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Draws random barcodes until BarcodeExists returns Nothing for the current code, showing each
    ''' candidate in the box. The loop has no retry limit.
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
    ''' Adds a new product. As in the update, validation comes first, then the insert and the
    ''' Barcode and Unit write share one transaction. The Expires flag is stored as 1 or 0 from the
    ''' checkbox.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If Not ValidateControls() Then Return
        Dim conn As New DBConn
        Try
            conn.Open()
            conn.BeginTransaction()
            ' New products start with zero stock, value and purchase prices and IsActive 1.
            conn.ExecuteNonQuery(cmd.GetCommand_ProductsManager_Insert(txtCode.Text, txtName.Text, cmbCompany.SelectedItem, cmbCategory.SelectedItem, txtPackQuantity.Text.Trim, 0, 0, 0, 0, txtSalePriceLoose.Text, txtSalePricePack.Text, txtDescription.Text, txtSpecs.Text, 1, Date.Now, txtMinimumStockLevel.Text, IIf(chkExpires.Checked, 1, 0)), True)
            SaveBarcodeAndUnit(conn)
            conn.CommitTransaction()
            ' The name is appended at the end, not at its place in the name order used at load.
            ListProducts.Items.Add(txtName.Text)
            MsgBox("Product Added")
        Catch ex As Exception
            conn.RollbackTransaction()
            ShowSaveError(ex)
        Finally
            conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Finds the product by the listed name, with single quotes doubled. Also fires when the
    ''' selection becomes -1. Then SelectedItem is Nothing, CStr gives "" and the query asks for
    ''' Name='', leaving the fields as they were unless a product has an empty name.
    ''' </summary>
    Private Sub ListProducts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListProducts.SelectedIndexChanged
        Dim conn As New DBConn
        Try
            conn.Open()
            rdr = conn.ExecuteReader("Select * from ProductsManager Where Name='" & Replace(CStr(ListProducts.SelectedItem), "'", "''") & "'")
            While rdr.Read()
                txtCode.Text = rdr("Code")
                txtName.Text = rdr("Name")
                ' A stored company that is not in the combo clears the selection, so
                ' ValidateControls demands a choice before saving. A null column reads as DBNull,
                ' which Contains never finds, so it also clears the selection. Category and Unit
                ' work the same way.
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
                txtPackQuantity.Text = rdr("PackQuantity")

                ' Stock is kept in loose units; the average cost is per loose unit.
                txtValue.Text = CType(rdr("CurrentValue"), Double).ToString("N2")
                txtStockLoose.Text = CType(rdr("CurrentStockLoose"), Long)
                ' Example: value 250 over 100 loose units shows 2.50. With zero stock, 0.00 is
                ' shown instead of dividing by zero.
                If CType(rdr("CurrentStockLoose"), Double) <> 0 Then
                    txtAvgCostLoose.Text = (CType(rdr("CurrentValue"), Double) / CType(rdr("CurrentStockLoose"), Double)).ToString("N2")
                Else
                    txtAvgCostLoose.Text = "0.00"
                End If
                txtLastPurchasePriceLoose.Text = CType(rdr("LastPurchasePriceLoose"), Double).ToString("N2")
                txtLastPurchasePricePack.Text = CType(rdr("LastPurchasePricePack"), Double).ToString("N2")
                ' The sale boxes show the last sale prices, so saving without editing writes these
                ' same values back.
                txtSalePriceLoose.Text = CType(rdr("LastSalePriceLoose"), Double).ToString("N2")
                txtSalePricePack.Text = CType(rdr("LastSalePricePack"), Double).ToString("N2")
                txtDescription.Text = rdr("Description")
                txtSpecs.Text = rdr("Specification")
                ' A null barcode shows as an empty box.
                txtBarcode.Text = If(rdr("Barcode") Is DBNull.Value, "", rdr("Barcode"))
                txtMinimumStockLevel.Text = rdr("MinimumStockLevelPack")
                ' Expires is only written on insert, so it is locked once a saved product is shown.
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
    ''' Clearing the list selection first fires the selection handler with no item. The lines below
    ''' then overwrite every field with the same defaults the form load sets.
    ''' </summary>
    Sub ResetControls()
        ListProducts.SelectedIndex = -1
        txtCode.Text = ""
        txtName.Text = ""
        cmbCompany.SelectedIndex = -1
        cmbCategory.SelectedIndex = -1
        cmbUnits.SelectedIndex = -1
        txtPackQuantity.Text = "1x1"
        txtDescription.Text = ""
        txtSpecs.Text = ""
        txtValue.Text = ""
        txtStockLoose.Text = ""
        txtLastPurchasePriceLoose.Text = ""
        txtLastPurchasePricePack.Text = ""
        txtSalePriceLoose.Text = "0"
        txtSalePricePack.Text = "0"
        txtAvgCostLoose.Text = ""
        txtBarcode.Focus()
        ' The new code is fetched after the fields are cleared, so the next add starts with a
        ' fresh code.
        txtCode.Text = GetNewProductID.ToString
        txtBarcode.Text = ""
        chkExpires.Enabled = True
        txtMinimumStockLevel.Text = "10"
    End Sub

    ''' <summary>
    ''' Needs a selected product. The reference check and the Yes/No prompt both come before the
    ''' product is deactivated by name. Then the list entry is removed and the form is reset.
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
                    ' Deleting sets the product inactive (0). Every product list shows only
                    ' active products.
                    conn.ExecuteNonQuery(cmd.GetCommand_ProductsManager_SetActivation(ListProducts.SelectedItem, 0), True)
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
    ''' Looks up the code for the name, then any PurchaseBillDetail row with that code. It returns
    ''' True only when such a row exists. It returns False when there is none, and also after
    ''' showing an error. An unknown name gives a null code, which becomes an empty string in the
    ''' second query.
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

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The combo is reloaded after the dialog closes so its edits show up. Reloading clears the
        ' current company choice.
        Companies.ShowDialog()
        PopulateCompanies()
    End Sub
    Private Sub PopulateCompanies()
        PopulateCombo(cmbCompany, "Select Company From Companies Order By Company")
    End Sub
    Private Sub PopulateCategories()
        PopulateCombo(cmbCategory, "Select Category From Categories Order By Category")
    End Sub
    Private Sub PopulateUnits()
        PopulateCombo(cmbUnits, "Select Unit From Units Order By Unit")
    End Sub
    ''' <summary>
    ''' Reads the first column of each row. Sorted is set, so the combo orders its own items
    ''' whatever the query's Order By. Items.Clear drops any current selection.
    ''' </summary>
    Private Sub PopulateCombo(ByVal cmb As ComboBox, ByVal Query As String)
        cmb.Items.Clear()
        cmb.Sorted = True
        Dim conn As New DBConn
        Try
            conn.Open()
            Dim rdr As SqlCeDataReader = conn.ExecuteReader(Query)
            While rdr.Read()
                cmb.Items.Add(rdr(0))
            End While
            rdr.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn.Close()
        End Try
    End Sub

    Private Sub txtSelectProduct_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSelectProduct.GotFocus
        ' Clears the placeholder text when the box gets focus, so typing starts in an empty box.
        If txtSelectProduct.Text = "<Select Product by Typing the Name>" Then
            txtSelectProduct.Text = ""
        End If
    End Sub

    Private Sub txtSelectProduct_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSelectProduct.KeyUp
        Try
            ' FindString picks the first item starting with the typed text, ignoring case, or -1
            ' if none matches, which clears the selection. Each key release can change the
            ' selection and reload the product fields.
            If txtSelectProduct.Text <> "<Select Product by Typing the Name>" Then ListProducts.SelectedIndex = ListProducts.FindString(txtSelectProduct.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Categories.ShowDialog()
        PopulateCategories()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Units.ShowDialog()
        PopulateUnits()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        GetNewBarcode()
    End Sub
End Class
