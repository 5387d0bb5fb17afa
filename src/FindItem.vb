''' <summary>
''' A search dialog for picking a product. It queries product rows (or per-batch rows when the batch
''' box is ticked) into a shared DataSet, wraps them in a DataView and shows them in a list view.
''' Typing in the search box or changing a search option rebuilds the query and reloads the list. On
''' a confirmed selection, it writes the chosen code and name to SelectedFindItemCode and
''' SelectedFindItemName and closes with DialogResult.OK. The Cancel button closes it with Cancel
''' instead.
''' </summary>
Public Class FindItem

#Region "Constructor"

    '.. Database connection
    Dim dbCon As New DBConn
    ''' <summary>
    ''' Holds the single "Record" table that every search refills.
    ''' </summary>
    Dim dsRecord As New DataSet
    ''' <summary>
    ''' View over the "Record" table that PopulateList renders, rebuilt after each fill.
    ''' </summary>
    Dim DVRecords As DataView
    Dim query As String
    ''' <summary>
    ''' Set by VerifySelection and read right after it by the selection handlers.
    ''' </summary>
    Dim selected As Boolean = False
    Public Sub New()
        '.. This Call is required by the designer.
        Call InitializeComponent()
        '.. Add any initialization after the InitializeComponent( ) call
    End Sub

#End Region

#Region "Form Events"

    ''' <summary>
    ''' Clears the search box as the form closes.
    ''' </summary>
    Private Sub FindItem_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.txtSearch.Text = String.Empty
    End Sub

    ''' <summary>
    ''' The first load runs with no filter, so all matching rows are listed.
    ''' </summary>
    Private Sub FindItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        PopulateDatasSet()
        PopulateList()
    End Sub

    ''' <summary>
    ''' Builds the query from the search options and the optional search text, then refills
    ''' dsRecord. Leaving out SearchString drops the text filter.
    ''' </summary>
    Private Sub PopulateDatasSet(Optional ByVal SearchString As Object = Nothing)
        Try
            dbCon.Open()
            If SearchString IsNot Nothing Then
                ' Doubles single quotes so the text stays inside its SQL string literal.
                SearchString = SearchString.ToString().Replace("'", "''")
            End If
            If chkBatchNo.Checked = True Then
                ' Stock (Packs) divides loose stock by the two numbers either side of the 'x' in
                ' packquantity. For example, "10x2" with stock 60 gives 60/(10*2) = 3, and stock
                ' of zero or below shows as 0. In this branch, the text filter uses Name when
                ' rbName is checked and Code otherwise.
                query = "select " & _
                                        "ProductCode as Code, " & _
                                        "Name, " & _
                                        "Specification AS Formulation, " & _
                                        "Description as Shelf, " & _
                                        "Company, " & _
                                        "Case When Stock <= 0 then 0 else (Cast(Stock as real)/(cast(substring(packquantity,1,charindex('x',packquantity)-1) as int) * cast(substring(packquantity,charindex('x',packquantity)+1, len(packquantity)-charindex('x',packquantity)) as int))) end as [Stock (Packs)], " & _
                                        "BatchNo " & _
                                        "from ExpiryManager X " & _
                                        "Inner Join ProductsManager P ON P.Code=X.ProductCode " & _
                                        "Where Stock<>0 And IsActive = 1 " & _
                                        IIf(SearchString IsNot Nothing, IIf(rbName.Checked, " And Name like '" & SearchString & "%'", " And Code like '" & SearchString & "%'"), "")
            Else
                ' Without batches, the query reads ProductsManager alone and returns an empty
                ' BatchNo, so both branches yield the same columns.
                query = "select " & _
                                        "Code, " & _
                                        "Name, " & _
                                        "Specification AS Formulation, " & _
                                        "Description as Shelf, " & _
                                        "Company, " & _
                                        "Case When CurrentStockLoose <= 0 then 0 else (Cast(CurrentStockLoose as real)/(cast(substring(packquantity,1,charindex('x',packquantity)-1) as int) * cast(substring(packquantity,charindex('x',packquantity)+1, len(packquantity)-charindex('x',packquantity)) as int))) end as [Stock (Packs)], " & _
                                        "'' as BatchNo " & _
                                        "From ProductsManager " & _
                                        "Where IsActive = 1 "

                If SearchString IsNot Nothing Then
                    If rbName.Checked Then
                        query &= " And Name like '" & SearchString & "%' "
                    ElseIf rbCode.Checked Then
                        query &= " And Code like '" & SearchString & "%' "
                    ElseIf rdFormulation.Checked Then
                        query &= " And Specification like '" & SearchString & "%' "
                    ElseIf rdBarcode.Checked Then
                        query &= " And Barcode like '" & SearchString & "%' "
                    End If
                End If
            End If

            If Melderex.mdlGeneral.BusinessType = Melderex.mdlGeneral.BusinessTypes.GeneralRetail Then
                ' Prepends Barcode to the column list, so in this mode every later column shifts
                ' one place to the right.
                query = query.Replace("select ", "select Barcode, ")
                ' The column is added only once, however many times the query is rebuilt.
                If Not lvRecords.Columns.ContainsKey("Barcode") Then
                    lvRecords.Columns.Insert(0, "Barcode", "Barcode")
                End If
            End If

            ' No ORDER BY is added when no search option is checked.
            If rbCode.Checked Then
                query &= "Order by Code"
            ElseIf rbName.Checked Then
                query &= "Order by Name"
            ElseIf rdFormulation.Checked Then
                query &= "Order by Formulation"
            ElseIf rdBarcode.Checked Then
                query &= "Order by Barcode"
            End If

            ' Clears old rows so that results from the previous search do not pile up in "Record".
            dsRecord.Clear()
            Call dbCon.FillDataSet(dsRecord, "Record", query)
            DVRecords = New DataView(dsRecord.Tables("Record"))
        Catch ex As Exception
            ' Errors are only shown to the user, and DVRecords keeps its previous view.
            MsgBox(ex.Message, MsgBoxStyle.Information, GStrTitle)
        Finally
            ' The connection is closed whether or not the fill succeeded.
            dbCon.Close()
        End Try
    End Sub

    Private Sub PopulateList()
        Call FillListView(Me.lvRecords, Me.DVRecords, Color.White, 1, 10, -1, True)
        ' Fixed widths for the first six columns.
        Me.lvRecords.Columns(0).Width = 100
        Me.lvRecords.Columns(1).Width = 200
        Me.lvRecords.Columns(2).Width = 200
        Me.lvRecords.Columns(3).Width = 70
        Me.lvRecords.Columns(4).Width = 100
        Me.lvRecords.Columns(5).Width = 50
    End Sub

    ''' <summary>
    ''' Reruns the search on every key release, using the current text.
    ''' </summary>
    Private Sub txtSearch_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyUp
        Try
            PopulateDatasSet(Me.txtSearch.Text)
            PopulateList()

            ' The arrow keys move focus into the list so the user can move through the results,
            ' and any other key keeps focus in the box.
            If e.KeyCode = Keys.Down Then
                lvRecords.Focus()
            ElseIf e.KeyCode = Keys.Up Then
                lvRecords.Focus()
            Else
                txtSearch.Focus()
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' CheckedChanged also fires on the button being unchecked, so the list reloads only for the
    ''' one that became checked. The reload drops the text filter.
    ''' </summary>
    Private Sub rbCode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCode.CheckedChanged
        If rbCode.Checked Then
            PopulateDatasSet()
            PopulateList()
        End If
    End Sub

    Private Sub rbName_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbName.CheckedChanged
        If rbName.Checked Then
            PopulateDatasSet()
            PopulateList()
        End If
    End Sub


    ''' <summary>
    ''' Reading SelectedItems(0) throws when nothing is selected, which leaves selected False.
    ''' </summary>
    Private Sub VerifySelection()
        Try
            Dim Code As String = lvRecords.SelectedItems(0).SubItems(0).Text
            selected = True
        Catch ex As Exception
            selected = False
        End Try

    End Sub

    Private Sub lvRecords_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvRecords.DoubleClick
        VerifySelection()
        If selected Then
            PassSelectedItemInfo()
        End If
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        VerifySelection()
        If selected Then
            PassSelectedItemInfo()
        End If
    End Sub

    ''' <summary>
    ''' Closes without writing any selection.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Returns focus to the search box whenever the form is activated.
    ''' </summary>
    Private Sub SelectItem_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtSearch.Focus()
    End Sub

    ''' <summary>
    ''' Enter confirms the highlighted row, and PassSelectedItemInfo checks the selection itself.
    ''' </summary>
    Private Sub lvRecords_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvRecords.KeyUp
        If e.KeyCode = Keys.Enter Then
            PassSelectedItemInfo()
        End If
    End Sub

    ''' <summary>
    ''' Does nothing if no row is selected.
    ''' </summary>
    Public Sub PassSelectedItemInfo()
        'sets globally the item code and name.
        'will check for something in selection first
        VerifySelection()
        If selected Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            If Melderex.mdlGeneral.BusinessType = Melderex.mdlGeneral.BusinessTypes.Pharmacy Then
                ' For Pharmacy, the code is in the first column and the name in the second.
                SelectedFindItemCode = Me.lvRecords.SelectedItems(0).SubItems(0).Text
                SelectedFindItemName = Me.lvRecords.SelectedItems(0).SubItems(1).Text
            Else
                ' For other business types, the code and name are read one column further right,
                ' which matches the Barcode column prepended for GeneralRetail.
                SelectedFindItemCode = Me.lvRecords.SelectedItems(0).SubItems(1).Text
                SelectedFindItemName = Me.lvRecords.SelectedItems(0).SubItems(2).Text
            End If
            Me.Close()
        End If
    End Sub


#End Region


    
    ''' <summary>
    ''' Switching between batch rows and product rows rebuilds the list without the text filter.
    ''' </summary>
    Private Sub chkBatchNo_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkBatchNo.CheckedChanged
        PopulateDatasSet()
        PopulateList()

    End Sub


    Private Sub rdFormulation_CheckedChanged(sender As Object, e As System.EventArgs) Handles rdFormulation.CheckedChanged
        If rdFormulation.Checked Then
            PopulateDatasSet()
            PopulateList()
        End If
    End Sub

    Private Sub txtSearch_TextChanged(sender As Object, e As System.EventArgs) Handles txtSearch.TextChanged

    End Sub

    ''' <summary>
    ''' Reloads ordered by Barcode and without the text filter.
    ''' </summary>
    Private Sub rdBarcode_CheckedChanged(sender As Object, e As System.EventArgs) Handles rdBarcode.CheckedChanged
        PopulateDatasSet()
        PopulateList()

    End Sub
End Class
