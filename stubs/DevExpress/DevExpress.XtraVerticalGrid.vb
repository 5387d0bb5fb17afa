' Stand-in for DevExpress.XtraVerticalGrid (DevExpress vertical grid: VGridControl with category and editor rows,
' its row types and events), written on plain Windows Forms with only the members Melderex uses.
' Each editor row is a caption label plus one editor control per record (made by the row's RowEdit repository item,
' or a TextEdit); an edited value is committed when its editor loses focus (at once for check boxes, lists, dates
' and pictures): ValidatingEditor may reject it, else it goes into Properties.Value and CellValueChanged is raised.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraVerticalGrid.Events
Imports DevExpress.XtraVerticalGrid.Rows

Namespace DevExpress.XtraVerticalGrid

    Public Enum TreeButtonStyle
        [Default]
        ExplorerBar
        TreeView
    End Enum

    Public Class VGridOptionsBehavior
        Friend Changed As Action
        Private _editable As Boolean = True
        Public Property UseEnterAsTab As Boolean

        Public Property Editable As Boolean
            Get
                Return _editable
            End Get
            Set(value As Boolean)
                If _editable = value Then Return
                _editable = value
                Changed?.Invoke()
            End Set
        End Property
    End Class

    Public Class VGridOptionsMenu
        ''' <summary>
        ''' EnableContextMenu is only stored and no context menu is ever shown, whatever its value;
        ''' in DevExpress it switches the grid's built-in context menu on or off.
        ''' </summary>
        Public Property EnableContextMenu As Boolean
    End Class

    Public Class VGridAppearanceCollection
        Public ReadOnly Property Category As New AppearanceObject
    End Class

    ''' <summary>The repository items of a vertical grid; the String indexer finds an item by Name.</summary>
    Public Class VGridRepositoryItemCollection
        Implements IEnumerable(Of RepositoryItem)
        Private ReadOnly _list As New List(Of RepositoryItem)

        Public Sub Add(item As RepositoryItem)
            _list.Add(item)
        End Sub

        Public Sub Clear()
            _list.Clear()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As RepositoryItem
            Get
                Return _list.FirstOrDefault(Function(i) i IsNot Nothing AndAlso i.Name = name)
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As RepositoryItem
            Get
                Return _list(index)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of RepositoryItem) Implements IEnumerable(Of RepositoryItem).GetEnumerator
            Return _list.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>
    ''' A vertical grid: rows top to bottom (category headers and editor rows with a caption and an editor per record).
    ''' Unbound, rows are built by code and values live in Properties.Value; bound (DataSource = DataTable), there is one
    ''' editor row per column and one record per table row.
    ''' </summary>
    Public Class VGridControl
        Inherits UserControl
        Implements ISupportInitialize

        Private Class EditorSlot
            Public Row As BaseRow, Record As Integer, Modified As Boolean
        End Class

        Private Class RowLayout
            Public Row As BaseRow, Level As Integer, Header As Control, Editors As New List(Of Control), Height As Integer
        End Class

        Public ReadOnly Property Rows As VGridRows
        Public ReadOnly Property RepositoryItems As New VGridRepositoryItemCollection
        Public ReadOnly Property Appearance As New VGridAppearanceCollection
        Public ReadOnly Property OptionsBehavior As New VGridOptionsBehavior
        Public ReadOnly Property OptionsMenu As New VGridOptionsMenu
        ''' <summary>
        ''' TreeButtonStyle is only stored: category rows in this stub draw no expand button and
        ''' cannot be collapsed, unlike DevExpress, where this sets the style of the button that
        ''' expands and collapses them.
        ''' </summary>
        Public Property TreeButtonStyle As TreeButtonStyle
        ''' <summary>
        ''' Setting FocusedRow here only records the row and does not move input focus to its
        ''' editor, as setting it does in DevExpress.
        ''' </summary>
        Public Property FocusedRow As BaseRow
        Public Event ValidatingEditor As BaseContainerValidateEditorEventHandler
        Public Event CellValueChanged As CellValueChangedEventHandler

        Private _dataSource As Object, _table As DataTable
        Private _rowHeaderWidth As Integer = 100, _recordWidth As Integer = 100
        Private _updateCount As Integer, _dirty As Boolean, _loading As Boolean
        Private ReadOnly _layout As New List(Of RowLayout)
        Private ReadOnly _slots As New Dictionary(Of Control, EditorSlot)
        Private ReadOnly _errors As New ErrorProvider With {.BlinkStyle = ErrorBlinkStyle.NeverBlink}

        Public Sub New()
            Rows = New VGridRows(Me, Nothing)
            AutoScroll = True
            BackColor = SystemColors.ControlLight
            OptionsBehavior.Changed = AddressOf Rebuild
        End Sub

#Region "Public API"
        ''' <summary>Binds a table: one editor row per column (named "row" + column name), one record per table row.</summary>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                _table = DevExpress.XtraGrid.GridHelper.ToTable(value)
                BeginUpdate()
                Rows.Clear()
                If _table IsNot Nothing Then
                    For Each dc As DataColumn In _table.Columns
                        Dim row As New EditorRow(dc.ColumnName)
                        row.Properties.Caption = DevExpress.XtraGrid.GridHelper.SplitCaption(dc.ColumnName)
                        row.Properties.RowType = dc.DataType
                        Rows.Add(row)
                    Next
                End If
                EndUpdate()
            End Set
        End Property

        Public Property RowHeaderWidth As Integer
            Get
                Return _rowHeaderWidth
            End Get
            Set(value As Integer)
                _rowHeaderWidth = Math.Max(value, 10)
                LayoutRows()
            End Set
        End Property

        Public Property RecordWidth As Integer
            Get
                Return _recordWidth
            End Get
            Set(value As Integer)
                _recordWidth = Math.Max(value, 10)
                LayoutRows()
            End Set
        End Property

        Public Sub BeginUpdate()
            _updateCount += 1
        End Sub

        Public Sub EndUpdate()
            If _updateCount > 0 Then _updateCount -= 1
            If _updateCount = 0 AndAlso _dirty Then Rebuild()
        End Sub

        ''' <summary>Commits the value of the editor being edited (an invalid value is dropped).</summary>
        Public Sub CloseEditor()
            For Each kv In _slots.Where(Function(p) p.Value.Modified).ToList()
                If Not Commit(kv.Key, kv.Value) Then
                    kv.Value.Modified = False
                    _errors.SetError(kv.Key, "")
                    LoadEditor(kv.Key, kv.Value)
                End If
            Next
        End Sub

        ''' <summary>Sizes the caption column and the record columns to their content.</summary>
        Public Sub BestFit()
            ReloadEditors()
            Dim captions = _layout.Where(Function(l) Not TypeOf l.Row Is CategoryRow).Select(Function(l) TextRenderer.MeasureText(l.Row.Properties.Caption, Font).Width + 16 * l.Level + 12)
            Dim values = _slots.Keys.Select(Function(c) If(TypeOf c Is PictureBox, 100, TextRenderer.MeasureText(c.Text, c.Font).Width + 24))
            _rowHeaderWidth = Math.Min(Math.Max(If(captions.Any(), captions.Max(), 100), 60), 300)
            _recordWidth = Math.Min(Math.Max(If(values.Any(), values.Max(), 100), 80), 400)
            LayoutRows()
        End Sub
#End Region

#Region "Building"
        Friend ReadOnly Property IsBound As Boolean
            Get
                Return _table IsNot Nothing
            End Get
        End Property

        Friend Sub OnStructureChanged()
            Rebuild()
        End Sub

        ''' <summary>Recreates the captions and editors of every row.</summary>
        Private Sub Rebuild()
            If _updateCount > 0 Then _dirty = True : Return
            _dirty = False
            Dim wasLoading = _loading
            _loading = True
            SuspendLayout()
            Try
                Dim old = Controls.Cast(Of Control).ToList()
                _slots.Clear()
                _layout.Clear()
                Controls.Clear()
                For Each c In old
                    _errors.SetError(c, "")
                    c.Dispose()
                Next
                Dim records = If(IsBound, _table.Rows.Count, 1)
                Dim tabIndex = 0
                For Each entry In Flatten(Rows, 0)
                    Dim row = entry.Key
                    Dim layout As New RowLayout With {.Row = row, .Level = entry.Value}
                    If TypeOf row Is CategoryRow Then
                        Dim look = Appearance.Category
                        layout.Header = New Label With {.Text = row.Properties.Caption, .TextAlign = ContentAlignment.MiddleLeft, .AutoEllipsis = True,
                            .BackColor = If(look.BackColor.IsEmpty, Color.FromArgb(221, 226, 235), look.BackColor),
                            .Font = If(look.Font IsNot Nothing AndAlso look.Options.UseFont, look.Font, New Font(Font, FontStyle.Bold))}
                        If Not look.ForeColor.IsEmpty Then layout.Header.ForeColor = look.ForeColor
                        layout.Height = 21
                    Else
                        layout.Header = New Label With {.Text = row.Properties.Caption, .TextAlign = ContentAlignment.MiddleLeft, .AutoEllipsis = True, .BackColor = SystemColors.Control}
                        layout.Height = 22
                        For record = 0 To records - 1
                            Dim editor = CreateEditor(row, record)
                            editor.TabIndex = tabIndex : tabIndex += 1
                            layout.Editors.Add(editor)
                            layout.Height = Math.Max(layout.Height, editor.Height)
                        Next
                    End If
                    _layout.Add(layout)
                    Controls.Add(layout.Header)
                    Controls.AddRange(layout.Editors.ToArray())
                Next
                ' Values are loaded once the editors have a parent (list editors bind their data then).
                For Each kv In _slots
                    LoadEditor(kv.Key, kv.Value)
                Next
            Finally
                _loading = wasLoading
                ResumeLayout(False)
            End Try
            LayoutRows()
        End Sub

        Private Shared Iterator Function Flatten(rows As VGridRows, level As Integer) As IEnumerable(Of KeyValuePair(Of BaseRow, Integer))
            For Each r In rows
                Yield New KeyValuePair(Of BaseRow, Integer)(r, level)
                For Each child In Flatten(r.ChildRows, level + 1)
                    Yield child
                Next
            Next
        End Function

        Private Function CreateEditor(row As BaseRow, record As Integer) As Control
            Dim item = row.Properties.RowEdit
            Dim editor As Control
            If item IsNot Nothing Then
                editor = item.CreateEditor()
            ElseIf row.Properties.RowType Is GetType(Byte()) Then
                editor = New RepositoryItemPictureEdit With {.PictureStoreMode = PictureStoreMode.ByteArray, .SizeMode = PictureSizeMode.Zoom}.CreateEditor()
            Else
                editor = New TextEdit()
            End If
            If TypeOf editor Is PictureBox Then
                editor.Height = 96
            ElseIf TypeOf editor Is TextBoxBase AndAlso CType(editor, TextBoxBase).Multiline Then
                editor.Height = 48
            Else
                editor.Height = 22
            End If
            Dim editable = OptionsBehavior.Editable AndAlso row.Enabled
            If TypeOf editor Is TextBoxBase Then
                CType(editor, TextBoxBase).ReadOnly = Not editable
            ElseIf Not editable Then
                editor.Enabled = False
            End If
            Dim slot As New EditorSlot With {.Row = row, .Record = record}
            _slots(editor) = slot
            Dim valueControl = TryCast(editor, IEditValueControl)
            If valueControl IsNot Nothing Then AddHandler valueControl.EditValueChanged, AddressOf OnEditorValueChanged
            AddHandler editor.Enter, AddressOf OnEditorEnter
            AddHandler editor.Validating, AddressOf OnEditorValidating
            AddHandler editor.KeyDown, AddressOf OnEditorKeyDown
            Return editor
        End Function

        ''' <summary>Shows the row's value (formatted by Properties.Format in plain text editors) and its alignment.</summary>
        Private Sub LoadEditor(editor As Control, slot As EditorSlot)
            Dim wasLoading = _loading
            _loading = True
            Try
                Dim row = slot.Row
                Dim value = RecordValue(row, slot.Record)
                Dim valueControl = TryCast(editor, IEditValueControl)
                If valueControl Is Nothing Then Return
                If row.Properties.RowEdit Is Nothing AndAlso TypeOf editor Is TextEdit Then
                    valueControl.EditValue = row.Properties.Format.GetDisplayText(value)
                Else
                    valueControl.EditValue = value
                End If
                If TypeOf editor Is TextBox Then
                    Select Case row.Appearance.TextOptions.HAlignment
                        Case HorzAlignment.Center : CType(editor, TextBox).TextAlign = HorizontalAlignment.Center
                        Case HorzAlignment.Far : CType(editor, TextBox).TextAlign = HorizontalAlignment.Right
                        Case Else : CType(editor, TextBox).TextAlign = HorizontalAlignment.Left
                    End Select
                End If
            Finally
                _loading = wasLoading
            End Try
        End Sub

        Private Sub ReloadEditors()
            For Each kv In _slots.ToList()
                If Not kv.Value.Modified Then LoadEditor(kv.Key, kv.Value)
            Next
        End Sub

        Private Sub LayoutRows()
            If _layout.Count = 0 Then
                AutoScrollMinSize = Size.Empty
                Return
            End If
            Dim records = Math.Max(_layout.Max(Function(l) l.Editors.Count), 1)
            Dim totalWidth = _rowHeaderWidth + records * (_recordWidth + 1)
            Dim origin = AutoScrollPosition
            Dim y = 0
            SuspendLayout()
            For Each l In _layout
                If TypeOf l.Row Is CategoryRow Then
                    l.Header.SetBounds(origin.X + 16 * l.Level, origin.Y + y, Math.Max(totalWidth, ClientSize.Width) - 16 * l.Level, l.Height)
                Else
                    Dim indent = Math.Min(16 * l.Level, _rowHeaderWidth - 10)
                    l.Header.SetBounds(origin.X + indent, origin.Y + y, _rowHeaderWidth - indent, l.Height)
                    For i = 0 To l.Editors.Count - 1
                        l.Editors(i).SetBounds(origin.X + _rowHeaderWidth + 1 + i * (_recordWidth + 1), origin.Y + y, _recordWidth, l.Height)
                    Next
                End If
                y += l.Height + 1
            Next
            ResumeLayout(False)
            AutoScrollMinSize = New Size(totalWidth, y)
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            LayoutRows()
        End Sub

        Protected Overrides Sub OnBindingContextChanged(e As EventArgs)
            ' List editors rebind their data here; that is not an edit, so values are shown again afterwards.
            Dim wasLoading = _loading
            _loading = True
            Try
                MyBase.OnBindingContextChanged(e)
            Finally
                _loading = wasLoading
            End Try
            ReloadEditors()
        End Sub
#End Region

#Region "Values and editing"
        Private Function RecordValue(row As BaseRow, record As Integer) As Object
            Dim field = row.Properties.FieldName
            If IsBound AndAlso field <> "" AndAlso _table.Columns.Contains(field) Then
                Return If(record < _table.Rows.Count, _table.Rows(record)(field), Nothing)
            End If
            Return row.Properties.ValueCore
        End Function

        ''' <summary>The value of a row (its first record when bound).</summary>
        Friend Function GetRowValue(row As BaseRow) As Object
            Return RecordValue(row, 0)
        End Function

        ''' <summary>Stores a value set by code: into the table when bound, else into the row; its editors show it.</summary>
        Friend Sub SetRowValue(row As BaseRow, record As Integer, value As Object)
            Dim field = row.Properties.FieldName
            If IsBound AndAlso field <> "" AndAlso _table.Columns.Contains(field) Then
                If record < _table.Rows.Count Then
                    Try
                        _table.Rows(record)(field) = If(value, DBNull.Value)
                    Catch ex As Exception When TypeOf ex Is ArgumentException OrElse TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException
                    End Try
                End If
            Else
                row.Properties.ValueCore = value
            End If
            For Each kv In _slots.Where(Function(p) p.Value.Row Is row).ToList()
                kv.Value.Modified = False
                _errors.SetError(kv.Key, "")
                LoadEditor(kv.Key, kv.Value)
            Next
        End Sub

        Private Function SlotOf(sender As Object) As EditorSlot
            Dim slot As EditorSlot = Nothing
            If TypeOf sender Is Control Then _slots.TryGetValue(CType(sender, Control), slot)
            Return slot
        End Function

        ''' <summary>Editors whose value is picked rather than typed commit at once.</summary>
        Private Shared Function CommitsAtOnce(editor As Control) As Boolean
            If TypeOf editor Is TextBoxBase OrElse TypeOf editor Is UpDownBase OrElse TypeOf editor Is ButtonEdit Then Return False
            If TypeOf editor Is ComboBoxEdit Then Return CType(editor, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList
            Return True
        End Function

        Private Sub OnEditorValueChanged(sender As Object, e As EventArgs)
            If _loading Then Return
            Dim slot = SlotOf(sender)
            If slot Is Nothing Then Return
            slot.Modified = True
            If CommitsAtOnce(CType(sender, Control)) Then Commit(CType(sender, Control), slot)
        End Sub

        Private Sub OnEditorEnter(sender As Object, e As EventArgs)
            Dim slot = SlotOf(sender)
            If slot IsNot Nothing Then FocusedRow = slot.Row
        End Sub

        Private Sub OnEditorValidating(sender As Object, e As CancelEventArgs)
            If _loading Then Return
            Dim slot = SlotOf(sender)
            If slot IsNot Nothing AndAlso Not Commit(CType(sender, Control), slot) Then e.Cancel = True
        End Sub

        Private Sub OnEditorKeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode <> Keys.Enter OrElse e.Modifiers <> Keys.None OrElse Not OptionsBehavior.UseEnterAsTab Then Return
            Dim box = TryCast(sender, TextBoxBase)
            If box IsNot Nothing AndAlso box.Multiline Then Return
            SelectNextControl(CType(sender, Control), True, True, True, True)
            e.Handled = True
            e.SuppressKeyPress = True
        End Sub

        ''' <summary>
        ''' Posts an edited value: ValidatingEditor may reject it (its ErrorText is shown beside the editor); else it is
        ''' stored and CellValueChanged is raised. Returns False when rejected.
        ''' </summary>
        Private Function Commit(editor As Control, slot As EditorSlot) As Boolean
            If Not slot.Modified Then Return True
            Dim value = CType(editor, IEditValueControl).EditValue
            FocusedRow = slot.Row
            Dim args As New BaseContainerValidateEditorEventArgs(value)
            RaiseEvent ValidatingEditor(Me, args)
            If Not args.Valid Then
                _errors.SetError(editor, If(String.IsNullOrEmpty(args.ErrorText), "Invalid value", args.ErrorText))
                Return False
            End If
            SetRowValue(slot.Row, slot.Record, args.Value)
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(slot.Row, args.Value, slot.Record))
            Return True
        End Function
#End Region

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            BeginUpdate()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            EndUpdate()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _errors.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraVerticalGrid.Rows

    ''' <summary>The settings and value of a row.</summary>
    Public Class RowProperties
        Private ReadOnly _row As BaseRow
        Private _caption As String = "", _rowEdit As RepositoryItem
        Friend ValueCore As Object
        Public Property FieldName As String = ""
        Public Property RowType As Type = GetType(Object)
        Public ReadOnly Property Format As New FormatInfo

        Friend Sub New(row As BaseRow)
            _row = row
        End Sub

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                _row.Grid?.OnStructureChanged()
            End Set
        End Property

        ''' <summary>The repository item whose editor edits this row.</summary>
        Public Property RowEdit As RepositoryItem
            Get
                Return _rowEdit
            End Get
            Set(value As RepositoryItem)
                _rowEdit = value
                _row.Grid?.OnStructureChanged()
            End Set
        End Property

        ''' <summary>The row's value (bound: the first record's field); setting it updates the editor.</summary>
        Public Property Value As Object
            Get
                Dim grid = _row.Grid
                Return If(grid Is Nothing, ValueCore, grid.GetRowValue(_row))
            End Get
            Set(value As Object)
                Dim grid = _row.Grid
                If grid Is Nothing Then ValueCore = value Else grid.SetRowValue(_row, 0, value)
            End Set
        End Property
    End Class

    ''' <summary>A row of a vertical grid: Name, Properties (caption, value, editor) and child rows.</summary>
    Public Class BaseRow
        Private _enabled As Boolean = True
        Friend Collection As VGridRows
        Public Property Name As String = ""
        Public ReadOnly Property Properties As RowProperties
        Public ReadOnly Property ChildRows As VGridRows
        ''' <summary>
        ''' Only Appearance.TextOptions.HAlignment is used, and only for plain text box editors;
        ''' DevExpress also applies the row's colours and font to its cells.
        ''' </summary>
        Public ReadOnly Property Appearance As New AppearanceObject

        Public Sub New()
            Properties = New RowProperties(Me)
            ChildRows = New VGridRows(Nothing, Me)
        End Sub

        ''' <summary>False makes the row read-only.</summary>
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                If _enabled = value Then Return
                _enabled = value
                Grid?.OnStructureChanged()
            End Set
        End Property

        Friend ReadOnly Property Grid As VGridControl
            Get
                Return Collection?.Grid
            End Get
        End Property
    End Class

    ''' <summary>A header that groups its ChildRows.</summary>
    Public Class CategoryRow
        Inherits BaseRow

        Public Sub New()
        End Sub

        Public Sub New(caption As String)
            Properties.Caption = caption
        End Sub
    End Class

    ''' <summary>A row with a caption and an editor.</summary>
    Public Class EditorRow
        Inherits BaseRow

        Public Sub New()
        End Sub

        Public Sub New(fieldName As String)
            Name = "row" & fieldName
            Properties.FieldName = fieldName
            Properties.Caption = fieldName
        End Sub
    End Class

    ''' <summary>The rows of a grid or the child rows of a row. The String indexer finds a row by Name at any depth.</summary>
    Public Class VGridRows
        Implements IEnumerable(Of BaseRow)
        Private ReadOnly _list As New List(Of BaseRow)
        Private ReadOnly _grid As VGridControl, _parent As BaseRow

        Friend Sub New(grid As VGridControl, parent As BaseRow)
            _grid = grid
            _parent = parent
        End Sub

        Friend ReadOnly Property Grid As VGridControl
            Get
                Return If(_grid, _parent?.Grid)
            End Get
        End Property

        Public Sub Add(row As BaseRow)
            If row Is Nothing Then Return
            If row.Collection IsNot Nothing Then row.Collection._list.Remove(row)
            row.Collection = Me
            _list.Add(row)
            Grid?.OnStructureChanged()
        End Sub

        Public Sub Clear()
            For Each r In _list
                r.Collection = Nothing
            Next
            _list.Clear()
            Grid?.OnStructureChanged()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As BaseRow
            Get
                Return _list(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As BaseRow
            Get
                For Each r In _list
                    If r.Name = name Then Return r
                    Dim found = r.ChildRows(name)
                    If found IsNot Nothing Then Return found
                Next
                Return Nothing
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of BaseRow) Implements IEnumerable(Of BaseRow).GetEnumerator
            Return _list.ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraVerticalGrid.Events

    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As BaseRow
        Public ReadOnly Property Value As Object
        Public ReadOnly Property RecordIndex As Integer
        Public Sub New(row As BaseRow, value As Object, recordIndex As Integer)
            Me.Row = row
            Me.Value = value
            Me.RecordIndex = recordIndex
        End Sub
    End Class

    Public Delegate Sub CellValueChangedEventHandler(sender As Object, e As CellValueChangedEventArgs)

End Namespace
