' Stand-in for DevExpress.XtraGrid (DevExpress data grid: GridControl, GridView, GridColumn, summaries and the
' grid event args), written on a plain DataGridView with only the members Melderex uses.
' Row handles are the indexes of the visible data rows (0 .. RowCount-1); group rows have negative handles and
' the auto-filter row has the handle -999997.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.IO
Imports System.Text.RegularExpressions
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid

    ''' <summary>
    ''' The grid control: a find panel, a group panel, a DataGridView and a footer. Its MainView (a GridView)
    ''' fills and drives them; DataSource (a DataTable) is handed to that view.
    ''' </summary>
    Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize
        Friend ReadOnly Grid As New DataGridView
        Friend ReadOnly FindPanel As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 30, .Visible = False, .WrapContents = False, .Padding = New Padding(2)}
        Friend ReadOnly FindBox As New TextBox With {.Width = 220}
        Friend ReadOnly GroupPanel As New Label With {.Dock = DockStyle.Top, .Height = 26, .TextAlign = ContentAlignment.MiddleLeft, .AllowDrop = True, .BackColor = SystemColors.ControlDark, .ForeColor = SystemColors.ControlLightLight}
        Friend ReadOnly Footer As New FooterPanel With {.Dock = DockStyle.Bottom, .Height = 24, .Visible = False}
        Public ReadOnly Property ViewCollection As New ViewRepositoryCollection
        Private _mainView As BaseView, _dataSource As Object

        Public Sub New()
            Grid.Dock = DockStyle.Fill
            Grid.AllowUserToAddRows = False
            Grid.AllowUserToDeleteRows = False
            Grid.AllowUserToResizeRows = False
            Grid.RowHeadersVisible = False
            Grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Grid.BackgroundColor = SystemColors.Window
            Grid.BorderStyle = BorderStyle.None
            Grid.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            Dim close As New Button With {.Text = "×", .Width = 24, .Height = 23}
            Dim find As New Button With {.Text = "Find", .Width = 60, .Height = 23}
            Dim clear As New Button With {.Text = "Clear", .Width = 60, .Height = 23}
            AddHandler close.Click, Sub() If _mainView IsNot Nothing Then CType(_mainView, GridView).HideFindPanel()
            AddHandler clear.Click, Sub() FindBox.Text = ""
            AddHandler find.Click, Sub() FindBox.Focus()
            FindPanel.Controls.AddRange(New Control() {close, New Label With {.Text = "Find:", .AutoSize = True, .Margin = New Padding(3, 7, 0, 0)}, FindBox, find, clear})
            Controls.Add(Grid)
            Controls.Add(Footer)
            Controls.Add(GroupPanel)
            Controls.Add(FindPanel)
        End Sub

        ''' <summary>The view that shows the data; setting it attaches the view to this control.</summary>
        Public Property MainView As BaseView
            Get
                Return _mainView
            End Get
            Set(value As BaseView)
                If value Is _mainView Then Return
                _mainView = value
                If value IsNot Nothing Then
                    If Not ViewCollection.Contains(value) Then ViewCollection.Add(value)
                    value.GridControl = Me
                End If
            End Set
        End Property

        ''' <summary>The data (a DataTable, a DataView or a DataSet's first table) shown by MainView.</summary>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                If _mainView IsNot Nothing Then _mainView.SetDataSource(value)
            End Set
        End Property

        ''' <summary>Makes sure the view has its columns and rows (the view builds them when DataSource is set).</summary>
        Public Sub ForceInitialize()
            If _mainView IsNot Nothing Then _mainView.SetDataSource(_dataSource)
        End Sub

        ''' <summary>
        ''' Does nothing in this stub, so every setting made between BeginInit and EndInit applies
        ''' at once; in DevExpress the pair brackets designer initialization and holds back updates
        ''' until EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ViewRepositoryCollection
        Inherits Collection(Of BaseView)

        Public Sub AddRange(views As BaseView())
            For Each v In views
                If v IsNot Nothing AndAlso Not Contains(v) Then Add(v)
            Next
        End Sub
    End Class

    ''' <summary>The grid footer (drawn by the view): double-buffered and repainted on resize.</summary>
    Friend Class FooterPanel
        Inherits Panel
        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub
    End Class

    ''' <summary>A summary shown on each group row: String.Format(DisplayFormat, aggregate of FieldName over the group).</summary>
    Public Class GridGroupSummaryItem
        Public Property FieldName As String = ""
        Public Property SummaryType As SummaryItemType = SummaryItemType.Count
        Public Property DisplayFormat As String = ""
    End Class

    Public Class GridGroupSummaryItemCollection
        Inherits Collection(Of GridGroupSummaryItem)
        Friend Changed As Action

        Protected Overrides Sub InsertItem(index As Integer, item As GridGroupSummaryItem)
            MyBase.InsertItem(index, item)
            Changed?.Invoke()
        End Sub
    End Class

    ''' <summary>A column footer summary.</summary>
    Public Class GridColumnSummaryItem
        Public Property SummaryType As SummaryItemType
        Public Property FieldName As String = ""
        Public Property DisplayFormat As String = "{0}"
    End Class

    Public Class GridColumnSummaryItemCollection
        Inherits Collection(Of GridColumnSummaryItem)
        Friend Changed As Action

        Public Overloads Function Add(summaryType As SummaryItemType, fieldName As String, displayFormat As String) As GridColumnSummaryItem
            Dim item As New GridColumnSummaryItem With {.SummaryType = summaryType, .FieldName = fieldName, .DisplayFormat = displayFormat}
            Add(item)
            Return item
        End Function

        ''' <summary>The number of items that compute something (SummaryType other than None).</summary>
        Public ReadOnly Property ActiveCount As Integer
            Get
                Return Items.Where(Function(i) i.SummaryType <> SummaryItemType.None).Count()
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As GridColumnSummaryItem)
            MyBase.InsertItem(index, item)
            Changed?.Invoke()
        End Sub
    End Class

    ''' <summary>Settings objects that tell their owner when a setting changes.</summary>
    Public MustInherit Class NotifyingOptions
        Friend Changed As Action

        Protected Sub SetValue(Of T)(ByRef field As T, value As T)
            If Object.Equals(field, value) Then Return
            field = value
            Changed?.Invoke()
        End Sub
    End Class

    Friend Module GridHelper
        ''' <summary>"TokenTimeStamp" → "Token Time Stamp", as the default caption of a field.</summary>
        Friend Function SplitCaption(name As String) As String
            Return Regex.Replace(If(name, ""), "(?<=[a-z])(?=[A-Z])|(?<=[A-Z])(?=[A-Z][a-z])", " ")
        End Function

        Friend Function ToTable(data As Object) As DataTable
            If TypeOf data Is DataTable Then Return CType(data, DataTable)
            If TypeOf data Is DataView Then Return CType(data, DataView).Table
            If TypeOf data Is DataSet AndAlso CType(data, DataSet).Tables.Count > 0 Then Return CType(data, DataSet).Tables(0)
            ' Any other kind of source, such as a List or a BindingSource, gives Nothing here, so
            ' the view shows no columns and no rows; DevExpress binds those sources as well.
            Return Nothing
        End Function

        ''' <summary>Sum, Min, Max, Count or Average of field over rows (Nothing for other types).</summary>
        Friend Function SummaryValue(type As SummaryItemType, field As String, rows As IEnumerable(Of DataRow)) As Object
            If type = SummaryItemType.Count Then Return rows.Count()
            Dim values = rows.Where(Function(r) r.Table.Columns.Contains(field) AndAlso Not IsDBNull(r(field))).Select(Function(r) r(field)).ToList()
            Select Case type
                Case SummaryItemType.Sum
                    Return values.Where(Function(v) IsNumeric(v)).Sum(Function(v) CDec(v))
                Case SummaryItemType.Average
                    Dim nums = values.Where(Function(v) IsNumeric(v)).ToList()
                    Return If(nums.Count = 0, CObj(0D), nums.Average(Function(v) CDec(v)))
                Case SummaryItemType.Min
                    Return If(values.Count = 0, Nothing, values.OrderBy(Function(v) v, Comparer(Of Object).Default).First())
                Case SummaryItemType.Max
                    Return If(values.Count = 0, Nothing, values.OrderBy(Function(v) v, Comparer(Of Object).Default).Last())
            End Select
            Return Nothing
        End Function

        Friend Function FormatSummary(format As String, value As Object) As String
            Try
                Return String.Format(If(String.IsNullOrEmpty(format), "{0}", format), value)
            Catch ex As FormatException
                Return Convert.ToString(value)
            End Try
        End Function

        Friend Function BytesToImage(bytes As Byte()) As Image
            If bytes Is Nothing OrElse bytes.Length = 0 Then Return Nothing
            Try
                Return Image.FromStream(New MemoryStream(bytes))
            Catch ex As ArgumentException
                Return Nothing
            End Try
        End Function
    End Module

End Namespace

Namespace DevExpress.XtraGrid.Columns

    Public Class OptionsColumn
        Inherits NotifyingOptions
        Private _allowEdit As Boolean = True

        Public Property AllowEdit As Boolean
            Get
                Return _allowEdit
            End Get
            Set(value As Boolean)
                SetValue(_allowEdit, value)
            End Set
        End Property
    End Class

    ''' <summary>A column of a GridView, bound to the data field FieldName.</summary>
    Public Class GridColumn
        Friend View As GridView
        Friend DgvColumn As DataGridViewColumn
        ''' <summary>
        ''' A column made with New starts visible here because _visible defaults to True; a new
        ''' DevExpress GridColumn starts hidden, with VisibleIndex -1, until Visible or VisibleIndex
        ''' is set.
        ''' </summary>
        Private _caption As String, _visible As Boolean = True, _width As Integer = 75, _columnEdit As RepositoryItem
        Public Property Name As String = ""
        Public Property FieldName As String = ""
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property AppearanceCell As New AppearanceObject
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property Summary As New GridColumnSummaryItemCollection

        Public Sub New()
            OptionsColumn.Changed = Sub() View?.ApplyEditability()
            Summary.Changed = Sub() View?.InvalidateFooter()
        End Sub

        Friend Sub New(fieldName As String, type As Type)
            Me.New()
            Me.FieldName = fieldName
            Name = "col" & fieldName
            ColumnTypeValue = type
        End Sub

        Friend Property ColumnTypeValue As Type = GetType(Object)

        ''' <summary>The type of the bound data column.</summary>
        Public ReadOnly Property ColumnType As Type
            Get
                Return ColumnTypeValue
            End Get
        End Property

        Public Property Caption As String
            Get
                Return If(_caption, SplitCaption(FieldName))
            End Get
            Set(value As String)
                _caption = value
                If DgvColumn IsNot Nothing Then DgvColumn.HeaderText = Caption
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                View?.ApplyColumnVisibility()
            End Set
        End Property

        ''' <summary>The position among the visible columns; -1 when hidden.</summary>
        Public Property VisibleIndex As Integer
            Get
                If View Is Nothing Then Return If(_visible, 0, -1)
                Return View.VisibleIndexOf(Me)
            End Get
            Set(value As Integer)
                If value < 0 Then
                    Visible = False
                ElseIf View IsNot Nothing Then
                    View.MoveColumn(Me, value)
                Else
                    _visible = True
                End If
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return If(DgvColumn IsNot Nothing, DgvColumn.Width, _width)
            End Get
            Set(value As Integer)
                _width = value
                If DgvColumn IsNot Nothing Then DgvColumn.Width = Math.Max(value, DgvColumn.MinimumWidth)
            End Set
        End Property

        ''' <summary>The editor of the column's cells (memo pop-up, hyperlink, check box, picture...).</summary>
        Public Property ColumnEdit As RepositoryItem
            Get
                Return _columnEdit
            End Get
            Set(value As RepositoryItem)
                _columnEdit = value
                View?.Rebuild()
            End Set
        End Property
    End Class

    ''' <summary>The columns of a view; the String indexer finds a column by FieldName (Nothing when none).</summary>
    Public Class GridColumnCollection
        Implements IEnumerable(Of GridColumn)
        Friend ReadOnly List As New List(Of GridColumn)

        Default Public ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                Return If(List.FirstOrDefault(Function(c) c.FieldName = fieldName), List.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase)))
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As GridColumn
            Get
                Return List(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of GridColumn) Implements IEnumerable(Of GridColumn).GetEnumerator
            Return List.ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Base

    ''' <summary>A view of a GridControl (GridView is the only kind here).</summary>
    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize
        Private _gridControl As GridControl
        Public Property Name As String = ""

        Public Property GridControl As GridControl
            Get
                Return _gridControl
            End Get
            Set(value As GridControl)
                If value Is _gridControl Then Return
                _gridControl = value
                If value IsNot Nothing Then
                    OnAttached()
                    If value.MainView IsNot Me Then value.MainView = Me
                End If
            End Set
        End Property

        Friend Overridable Sub OnAttached()
        End Sub

        Friend Overridable Sub SetDataSource(data As Object)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Raised for each cell before it is drawn; Handled = True skips the default drawing.</summary>
    Public Class RowCellCustomDrawEventArgs
        Inherits EventArgs
        ''' <summary>
        ''' Only RowHandle, Column and Handled exist here. The DevExpress args also carry Graphics,
        ''' Bounds, Appearance and DisplayText, so a handler there can draw the cell itself; a
        ''' handler here can only suppress the default drawing, and the cell is then painted as
        ''' plain background.
        ''' </summary>
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public Property Handled As Boolean
        Public Sub New(rowHandle As Integer, column As GridColumn)
            Me.RowHandle = rowHandle
            Me.Column = column
        End Sub
    End Class

    Public Delegate Sub RowCellCustomDrawEventHandler(sender As Object, e As RowCellCustomDrawEventArgs)

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
        Public Sub New(prevFocusedRowHandle As Integer, focusedRowHandle As Integer)
            Me.PrevFocusedRowHandle = prevFocusedRowHandle
            Me.FocusedRowHandle = focusedRowHandle
        End Sub
    End Class

    Public Delegate Sub FocusedRowChangedEventHandler(sender As Object, e As FocusedRowChangedEventArgs)

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Enum GridMultiSelectMode
        RowSelect
        CellSelect
    End Enum

    Public Enum DrawFocusRectStyle
        None
        CellFocus
        RowFocus
    End Enum

    Public Class RowClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public Sub New(rowHandle As Integer)
            Me.RowHandle = rowHandle
        End Sub
    End Class

    Public Delegate Sub RowClickEventHandler(sender As Object, e As RowClickEventArgs)

    ''' <summary>Raised while a row is painted; the colours set on Appearance are used for its cells (not when selected).</summary>
    Public Class RowStyleEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Appearance As AppearanceObject
        Public Sub New(rowHandle As Integer, appearance As AppearanceObject)
            Me.RowHandle = rowHandle
            Me.Appearance = appearance
        End Sub
    End Class

    Public Delegate Sub RowStyleEventHandler(sender As Object, e As RowStyleEventArgs)

    ''' <summary>Raised while a cell is painted; the colours set on Appearance are used even when the row is selected.</summary>
    Public Class RowCellStyleEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Appearance As AppearanceObject
        Public Sub New(rowHandle As Integer, column As GridColumn, appearance As AppearanceObject)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Appearance = appearance
        End Sub
    End Class

    Public Delegate Sub RowCellStyleEventHandler(sender As Object, e As RowCellStyleEventArgs)

    Public Class GridOptionsBehavior
        Inherits NotifyingOptions
        Private _editable As Boolean = True

        Public Property Editable As Boolean
            Get
                Return _editable
            End Get
            Set(value As Boolean)
                SetValue(_editable, value)
            End Set
        End Property
    End Class

    Public Class GridOptionsSelection
        Inherits NotifyingOptions
        Private _multiSelect As Boolean
        ''' <summary>
        ''' MultiSelectMode and EnableAppearanceFocusedCell are stored, but nothing here reads them.
        ''' The DataGridView always selects whole rows, so CellSelect gives none of the cell
        ''' selection it gives in DevExpress.
        ''' </summary>
        Public Property MultiSelectMode As GridMultiSelectMode = GridMultiSelectMode.RowSelect
        Public Property EnableAppearanceFocusedCell As Boolean = True

        Public Property MultiSelect As Boolean
            Get
                Return _multiSelect
            End Get
            Set(value As Boolean)
                SetValue(_multiSelect, value)
            End Set
        End Property
    End Class

    Public Class GridOptionsView
        Inherits NotifyingOptions
        Private _showAutoFilterRow As Boolean, _showFooter As Boolean, _showGroupPanel As Boolean = True

        Public Property ShowAutoFilterRow As Boolean
            Get
                Return _showAutoFilterRow
            End Get
            Set(value As Boolean)
                SetValue(_showAutoFilterRow, value)
            End Set
        End Property

        Public Property ShowFooter As Boolean
            Get
                Return _showFooter
            End Get
            Set(value As Boolean)
                SetValue(_showFooter, value)
            End Set
        End Property

        Public Property ShowGroupPanel As Boolean
            Get
                Return _showGroupPanel
            End Get
            Set(value As Boolean)
                SetValue(_showGroupPanel, value)
            End Set
        End Property
    End Class

    Public Class GridOptionsCustomization
        ''' <summary>
        ''' Nothing here reads AllowFilter or the three GridOptionsFilter settings below, so they
        ''' change nothing; in DevExpress, AllowFilter set to False takes column filtering out of
        ''' the headers.
        ''' </summary>
        Public Property AllowFilter As Boolean = True
    End Class

    Public Class GridOptionsFilter
        Public Property AllowFilterEditor As Boolean = True
        Public Property AllowMRUFilterList As Boolean = True
        Public Property AllowColumnMRUFilterList As Boolean = True
    End Class

    Public Class GridOptionsFind
        Public Property AllowFindPanel As Boolean = True
    End Class

    Public Class GridViewAppearances
        Public ReadOnly Property Row As New AppearanceObject
        Public ReadOnly Property HideSelectionRow As New AppearanceObject
        Public ReadOnly Property SelectedRow As New AppearanceObject
        Public ReadOnly Property FocusedRow As New AppearanceObject
    End Class

    ''' <summary>
    ''' The table view of a GridControl. Binding a DataTable makes one GridColumn per DataColumn (columns whose field
    ''' is still there keep their settings on a rebind). Rows can be filtered by the find panel and the auto-filter
    ''' row, sorted by clicking a header and grouped by dragging a header onto the group panel.
    ''' </summary>
    Public Class GridView
        Inherits BaseView
        Public Const AutoFilterRowHandle As Integer = -999997
        Public Const InvalidRowHandle As Integer = Integer.MinValue
        Public ReadOnly Property Columns As New GridColumnCollection
        Public ReadOnly Property GroupSummary As New GridGroupSummaryItemCollection
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public ReadOnly Property OptionsView As New GridOptionsView
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization
        Public ReadOnly Property OptionsFilter As New GridOptionsFilter
        Public ReadOnly Property OptionsFind As New GridOptionsFind
        ''' <summary>
        ''' Appearance and PaintAppearance are never read when painting here. DevExpress colours
        ''' rows from Appearance.Row, SelectedRow, FocusedRow and HideSelectionRow, while here only
        ''' the RowStyle and RowCellStyle handlers change cell colours.
        ''' </summary>
        Public ReadOnly Property Appearance As New GridViewAppearances
        Public ReadOnly Property PaintAppearance As New GridViewAppearances
        ''' <summary>
        ''' FocusRectStyle is stored but never read, and the DataGridView draws its own focus
        ''' rectangle whatever the value is.
        ''' </summary>
        Public Property FocusRectStyle As DrawFocusRectStyle = DrawFocusRectStyle.CellFocus

        Public Event RowClick As RowClickEventHandler
        Public Event DoubleClick As EventHandler
        Public Event RowStyle As RowStyleEventHandler
        Public Event RowCellStyle As RowCellStyleEventHandler
        Public Event CustomDrawCell As RowCellCustomDrawEventHandler
        Public Event FocusedRowChanged As FocusedRowChangedEventHandler
        Public Event SelectionChanged As SelectionChangedEventHandler

        Private Class GroupInfo
            Public Handle As Integer, Value As Object, Rows As List(Of DataRow)
        End Class

        Private _table As DataTable
        Private ReadOnly _rows As New List(Of DataRow)          ' visible data rows by handle
        Private ReadOnly _dgvIndex As New List(Of Integer)      ' DataGridView row index by handle
        Private ReadOnly _autoFilter As New Dictionary(Of String, String)
        Private _groupColumn As GridColumn, _sortColumn As GridColumn, _sortDescending As Boolean
        Private _focused As Integer = InvalidRowHandle
        Private _building As Boolean, _settingCell As Boolean, _popupOpen As Boolean
        Private _dragColumn As GridColumn, _dragStart As Point
        Private _shownAutoFilter As Boolean

        Public Sub New()
            OptionsBehavior.Changed = AddressOf ApplyEditability
            OptionsSelection.Changed = AddressOf ApplyOptions
            OptionsView.Changed = AddressOf ApplyOptions
            GroupSummary.Changed = Sub() Dgv?.Invalidate()
        End Sub

        Private ReadOnly Property Dgv As DataGridView
            Get
                Return GridControl?.Grid
            End Get
        End Property

#Region "Attaching and building"
        Friend Overrides Sub OnAttached()
            Dim g = GridControl
            Dim d = g.Grid
            AddHandler d.CellFormatting, AddressOf OnCellFormatting
            AddHandler d.CellPainting, AddressOf OnCellPainting
            AddHandler d.CellMouseClick, AddressOf OnCellMouseClick
            AddHandler d.CellMouseDown, AddressOf OnCellMouseDown
            AddHandler d.MouseMove, AddressOf OnGridMouseMove
            AddHandler d.MouseUp, Sub() _dragColumn = Nothing
            AddHandler d.DoubleClick, Sub(s, e) RaiseEvent DoubleClick(Me, e)
            AddHandler d.CurrentCellChanged, AddressOf OnCurrentCellChanged
            AddHandler d.SelectionChanged, Sub() If Not _building Then RaiseEvent SelectionChanged(Me, New SelectionChangedEventArgs)
            AddHandler d.CellBeginEdit, AddressOf OnCellBeginEdit
            AddHandler d.CellValueChanged, AddressOf OnCellValueChanged
            AddHandler d.CurrentCellDirtyStateChanged, AddressOf OnDirtyStateChanged
            AddHandler d.CellContentClick, AddressOf OnCellContentClick
            AddHandler d.CellDoubleClick, AddressOf OnCellDoubleClick
            AddHandler d.ColumnHeaderMouseClick, AddressOf OnColumnHeaderMouseClick
            AddHandler d.DataError, Sub(s, e) e.ThrowException = False
            AddHandler d.ColumnWidthChanged, Sub() InvalidateFooter()
            AddHandler d.Scroll, Sub() InvalidateFooter()
            AddHandler d.KeyDown, AddressOf OnGridKeyDown
            AddHandler g.Footer.Paint, AddressOf OnFooterPaint
            AddHandler g.FindBox.TextChanged, Sub() RefreshRows()
            AddHandler g.GroupPanel.DragEnter, AddressOf OnGroupPanelDragEnter
            AddHandler g.GroupPanel.DragDrop, AddressOf OnGroupPanelDragDrop
            ' A plain click on the group panel removes the grouping in this stub. DevExpress does
            ' not ungroup on a click; there the column header is dragged back out of the panel or
            ' the column is ungrouped through its menu.
            AddHandler g.GroupPanel.Click, Sub() If _groupColumn IsNot Nothing Then GroupBy(Nothing)
            ApplyOptions()
            If g.DataSource IsNot Nothing Then SetDataSource(g.DataSource)
        End Sub

        ''' <summary>Binds a table: reuses the columns whose field is still there, adds the others in table order.</summary>
        Friend Overrides Sub SetDataSource(data As Object)
            _table = ToTable(data)
            Dim list As New List(Of GridColumn)
            If _table IsNot Nothing Then
                For Each dc As DataColumn In _table.Columns
                    Dim col = Columns.List.FirstOrDefault(Function(c) c.FieldName = dc.ColumnName)
                    If col Is Nothing Then col = New GridColumn(dc.ColumnName, dc.DataType)
                    col.ColumnTypeValue = dc.DataType
                    col.View = Me
                    list.Add(col)
                Next
            End If
            For Each c In Columns.List.Except(list)
                c.View = Nothing : c.DgvColumn = Nothing
            Next
            Columns.List.Clear()
            Columns.List.AddRange(list)
            If Not list.Contains(_groupColumn) Then _groupColumn = Nothing
            If Not list.Contains(_sortColumn) Then _sortColumn = Nothing
            Rebuild()
        End Sub

        ''' <summary>Recreates the DataGridView columns from Columns, then the rows.</summary>
        Friend Sub Rebuild()
            Dim d = Dgv
            If d Is Nothing Then Return
            _building = True
            Try
                d.Rows.Clear()
                d.Columns.Clear()
                For Each c In Columns.List
                    Dim dc As DataGridViewColumn
                    If TypeOf c.ColumnEdit Is RepositoryItemHyperLinkEdit Then
                        dc = New DataGridViewLinkColumn
                    ElseIf c.ColumnType Is GetType(Boolean) AndAlso (c.ColumnEdit Is Nothing OrElse TypeOf c.ColumnEdit Is RepositoryItemCheckEdit) Then
                        dc = New DataGridViewCheckBoxColumn
                    ElseIf c.ColumnType Is GetType(Byte()) OrElse TypeOf c.ColumnEdit Is RepositoryItemPictureEdit Then
                        dc = New DataGridViewImageColumn With {.ImageLayout = DataGridViewImageCellLayout.Zoom}
                        dc.DefaultCellStyle.NullValue = Nothing
                    Else
                        dc = New DataGridViewTextBoxColumn With {.ValueType = GetType(Object)}
                    End If
                    dc.Name = c.FieldName
                    dc.HeaderText = c.Caption
                    dc.SortMode = DataGridViewColumnSortMode.Programmatic
                    dc.Width = c.Width
                    dc.Tag = c
                    c.DgvColumn = dc
                    d.Columns.Add(dc)
                Next
            Finally
                _building = False
            End Try
            ApplyColumnVisibility()
            RefreshRows()
        End Sub

        Friend Sub ApplyColumnVisibility()
            For Each c In Columns.List
                If c.DgvColumn IsNot Nothing Then c.DgvColumn.Visible = c.Visible AndAlso c IsNot _groupColumn
            Next
            InvalidateFooter()
        End Sub

        Friend Function VisibleIndexOf(col As GridColumn) As Integer
            If Not col.Visible Then Return -1
            Return Columns.List.Where(Function(c) c.Visible).ToList().IndexOf(col)
        End Function

        Friend Sub MoveColumn(col As GridColumn, visibleIndex As Integer)
            Dim visible = Columns.List.Where(Function(c) c.Visible AndAlso c IsNot col).ToList()
            Columns.List.Remove(col)
            Dim at = If(visibleIndex < visible.Count, Columns.List.IndexOf(visible(visibleIndex)), Columns.List.Count)
            Columns.List.Insert(at, col)
            col.Visible = True
            For i = 0 To Columns.List.Count - 1
                If Columns.List(i).DgvColumn IsNot Nothing Then Columns.List(i).DgvColumn.DisplayIndex = i
            Next
        End Sub

        ''' <summary>Rows that pass the find panel and auto-filter texts, sorted (by the group column first).</summary>
        Private Function VisibleDataRows() As List(Of DataRow)
            Dim rows = _table.Rows.Cast(Of DataRow).Where(Function(r) r.RowState <> DataRowState.Deleted AndAlso r.RowState <> DataRowState.Detached)
            Dim find = If(GridControl.FindPanel.Visible, GridControl.FindBox.Text.Trim(), "")
            If find <> "" Then
                Dim cols = Columns.List.Where(Function(c) c.Visible).ToList()
                rows = rows.Where(Function(r) cols.Any(Function(c) DisplayText(c, r(c.FieldName)).IndexOf(find, StringComparison.CurrentCultureIgnoreCase) >= 0))
            End If
            If OptionsView.ShowAutoFilterRow Then
                For Each kv In _autoFilter.Where(Function(p) p.Value <> "").ToList()
                    Dim c = Columns(kv.Key)
                    If c IsNot Nothing Then rows = rows.Where(Function(r) DisplayText(c, r(c.FieldName)).IndexOf(kv.Value, StringComparison.CurrentCultureIgnoreCase) >= 0)
                Next
            End If
            Dim cmp = Comparer(Of Object).Create(AddressOf CompareValues)
            Dim sorted As IOrderedEnumerable(Of DataRow) = Nothing
            If _groupColumn IsNot Nothing Then sorted = rows.OrderBy(Function(r) r(_groupColumn.FieldName), cmp)
            If _sortColumn IsNot Nothing Then
                Dim key As Func(Of DataRow, Object) = Function(r) r(_sortColumn.FieldName)
                If sorted Is Nothing Then
                    sorted = If(_sortDescending, rows.OrderByDescending(key, cmp), rows.OrderBy(key, cmp))
                Else
                    sorted = If(_sortDescending, sorted.ThenByDescending(key, cmp), sorted.ThenBy(key, cmp))
                End If
            End If
            Return If(sorted, rows).ToList()
        End Function

        Private Shared Function CompareValues(a As Object, b As Object) As Integer
            Dim na = a Is Nothing OrElse IsDBNull(a), nb = b Is Nothing OrElse IsDBNull(b)
            If na OrElse nb Then Return If(na, 0, 1) - If(nb, 0, 1)
            Try
                Return Comparer.Default.Compare(a, b)
            Catch ex As ArgumentException
                Return String.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCulture)
            End Try
        End Function

        ''' <summary>Refills the DataGridView rows from the bound table (filters, sort and grouping applied).</summary>
        Private Sub RefreshRows()
            Dim d = Dgv
            If d Is Nothing Then Return
            Dim focusedRow = GetDataRow(_focused)
            Dim filterColumn = If(d.CurrentCell IsNot Nothing AndAlso d.CurrentCell.RowIndex >= 0 AndAlso Object.Equals(d.Rows(d.CurrentCell.RowIndex).Tag, AutoFilterRowHandle), d.CurrentCell.ColumnIndex, -1)
            Dim prevFocused = _focused
            _building = True
            Try
                d.Rows.Clear()
                _rows.Clear()
                _dgvIndex.Clear()
                _shownAutoFilter = OptionsView.ShowAutoFilterRow
                If _table Is Nothing OrElse d.Columns.Count = 0 Then Return
                Dim list As New List(Of DataGridViewRow)
                If _shownAutoFilter Then list.Add(MakeFilterRow())
                Dim data = VisibleDataRows()
                If _groupColumn Is Nothing Then
                    For Each r In data
                        list.Add(MakeDataRow(r, list.Count))
                    Next
                Else
                    Dim groupIndex = 0
                    For Each g In data.GroupBy(Function(r) DisplayText(_groupColumn, r(_groupColumn.FieldName)))
                        groupIndex += 1
                        ' Group rows here are flat, read-only rows with no expand button, so the
                        ' data rows of every group are always listed, and only one group column
                        ' exists at a time. DevExpress group rows can be collapsed (they start
                        ' collapsed unless AutoExpandAllGroups is set) and can nest by several
                        ' columns.
                        Dim gr As New DataGridViewRow
                        gr.CreateCells(d)
                        gr.Tag = New GroupInfo With {.Handle = -groupIndex, .Value = g.First()(_groupColumn.FieldName), .Rows = g.ToList()}
                        gr.ReadOnly = True
                        list.Add(gr)
                        For Each r In g
                            list.Add(MakeDataRow(r, list.Count))
                        Next
                    Next
                End If
                d.Rows.AddRange(list.ToArray())
                If _shownAutoFilter Then d.Rows(0).Frozen = True
            Finally
                _building = False
            End Try
            ApplyEditability()
            ' Keep the focus on the same data row when it is still shown, else on the first row.
            Dim h = If(focusedRow IsNot Nothing, _rows.IndexOf(focusedRow), -1)
            If h < 0 Then h = If(_rows.Count > 0, 0, InvalidRowHandle)
            _focused = InvalidRowHandle
            If filterColumn >= 0 AndAlso d.Rows.Count > 0 Then
                SetCurrentCell(0, filterColumn)
                _focused = h
            Else
                FocusedRowHandle = h
            End If
            If prevFocused <> _focused Then RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(prevFocused, _focused))
            UpdateGroupPanel()
            InvalidateFooter()
        End Sub

        Private Function MakeDataRow(r As DataRow, dgvIndex As Integer) As DataGridViewRow
            Dim gr As New DataGridViewRow
            gr.CreateCells(Dgv)
            For Each c In Columns.List
                If c.DgvColumn IsNot Nothing Then gr.Cells(c.DgvColumn.Index).Value = CellValue(c, r)
            Next
            gr.Tag = _rows.Count
            _rows.Add(r)
            _dgvIndex.Add(dgvIndex)
            Return gr
        End Function

        Private Function MakeFilterRow() As DataGridViewRow
            ' Every cell is a text cell (also under check box, link and picture columns).
            Dim gr As New DataGridViewRow
            For Each dc As DataGridViewColumn In Dgv.Columns
                Dim text As String = Nothing
                _autoFilter.TryGetValue(dc.Name, text)
                gr.Cells.Add(New DataGridViewTextBoxCell With {.Value = text})
            Next
            gr.Tag = AutoFilterRowHandle
            gr.DefaultCellStyle.BackColor = Color.FromArgb(255, 255, 235)
            Return gr
        End Function

        Private Function CellValue(c As GridColumn, r As DataRow) As Object
            Dim v = If(r.Table.Columns.Contains(c.FieldName), r(c.FieldName), Nothing)
            If TypeOf c.DgvColumn Is DataGridViewCheckBoxColumn Then Return Not (v Is Nothing OrElse IsDBNull(v)) AndAlso CBool(v)
            If TypeOf c.DgvColumn Is DataGridViewImageColumn Then Return If(TypeOf v Is Image, v, BytesToImage(TryCast(v, Byte())))
            Return If(IsDBNull(v), Nothing, v)
        End Function

        ''' <summary>Makes cells read-only unless the view is editable and their column allows editing.</summary>
        Friend Sub ApplyEditability()
            Dim d = Dgv
            If d Is Nothing Then Return
            For Each gr As DataGridViewRow In d.Rows
                Dim isData = TypeOf gr.Tag Is Integer AndAlso CInt(gr.Tag) >= 0
                If Not isData Then
                    gr.ReadOnly = Not Object.Equals(gr.Tag, AutoFilterRowHandle)
                    Continue For
                End If
                gr.ReadOnly = Not OptionsBehavior.Editable
                If OptionsBehavior.Editable Then
                    For Each c In Columns.List
                        If c.DgvColumn IsNot Nothing Then gr.Cells(c.DgvColumn.Index).ReadOnly = Not c.OptionsColumn.AllowEdit
                    Next
                End If
            Next
        End Sub

        Private Sub ApplyOptions()
            Dim g = GridControl
            If g Is Nothing Then Return
            g.Grid.MultiSelect = OptionsSelection.MultiSelect
            g.Footer.Visible = OptionsView.ShowFooter
            g.GroupPanel.Visible = OptionsView.ShowGroupPanel
            If _shownAutoFilter <> OptionsView.ShowAutoFilterRow Then RefreshRows()
            InvalidateFooter()
        End Sub

        Friend Sub InvalidateFooter()
            If GridControl IsNot Nothing AndAlso GridControl.Footer.Visible Then GridControl.Footer.Invalidate()
        End Sub

        Private Sub UpdateGroupPanel()
            GridControl.GroupPanel.Text = If(_groupColumn Is Nothing, "  Drag a column header here to group by that column",
                                             "  Grouped by: " & _groupColumn.Caption & "   (click here to ungroup)")
        End Sub

        Private Sub GroupBy(col As GridColumn)
            _groupColumn = col
            ApplyColumnVisibility()
            RefreshRows()
        End Sub
#End Region

#Region "Public API"
        ''' <summary>The number of visible data rows.</summary>
        Public ReadOnly Property RowCount As Integer
            Get
                Return _rows.Count
            End Get
        End Property

        Public Function GetDataRow(rowHandle As Integer) As DataRow
            If rowHandle < 0 OrElse rowHandle >= _rows.Count Then Return Nothing
            Return _rows(rowHandle)
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            Dim r = GetDataRow(rowHandle)
            If r Is Nothing OrElse Not r.Table.Columns.Contains(fieldName) Then Return Nothing
            Return r(fieldName)
        End Function

        ''' <summary>The cell's text as shown (DisplayFormat applied).</summary>
        Public Function GetRowCellDisplayText(rowHandle As Integer, fieldName As String) As String
            Dim r = GetDataRow(rowHandle)
            If r Is Nothing OrElse Not r.Table.Columns.Contains(fieldName) Then Return ""
            Dim c = Columns(fieldName)
            If c Is Nothing Then Return If(IsDBNull(r(fieldName)), "", r(fieldName).ToString())
            Return DisplayText(c, r(fieldName))
        End Function

        ''' <summary>Writes a value into the bound row and shows it (also when the view is not editable).</summary>
        Public Sub SetRowCellValue(rowHandle As Integer, fieldName As String, value As Object)
            Dim r = GetDataRow(rowHandle)
            If r Is Nothing OrElse Not r.Table.Columns.Contains(fieldName) Then Return
            r(fieldName) = If(value, DBNull.Value)
            Dim c = Columns(fieldName)
            If c?.DgvColumn IsNot Nothing Then
                _settingCell = True
                Try
                    Dgv.Rows(_dgvIndex(rowHandle)).Cells(c.DgvColumn.Index).Value = CellValue(c, r)
                Finally
                    _settingCell = False
                End Try
            End If
            Dgv?.Invalidate()
            InvalidateFooter()
        End Sub

        Public Property FocusedRowHandle As Integer
            Get
                Return _focused
            End Get
            Set(value As Integer)
                Dim d = Dgv
                If d Is Nothing Then _focused = value : Return
                Dim index = DgvIndexOf(value)
                If index < 0 Then Return
                Dim col = d.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).FirstOrDefault()
                If col Is Nothing Then
                    _focused = value
                Else
                    SetCurrentCell(index, col.Index)
                    _focused = value
                End If
            End Set
        End Property

        Private Sub SetCurrentCell(rowIndex As Integer, columnIndex As Integer)
            Try
                Dgv.CurrentCell = Dgv.Rows(rowIndex).Cells(columnIndex)
            Catch ex As InvalidOperationException
            Catch ex As ArgumentException
            End Try
        End Sub

        ''' <summary>
        ''' The selected row handles. With MultiSelect off the focused row is the selection; with it on, the rows
        ''' selected by clicking (Ctrl/Shift add to it).
        ''' </summary>
        Public Function GetSelectedRows() As Integer()
            If Not OptionsSelection.MultiSelect Then
                If _focused = InvalidRowHandle OrElse _focused = AutoFilterRowHandle OrElse DgvIndexOf(_focused) < 0 Then Return New Integer() {}
                Return New Integer() {_focused}
            End If
            Dim d = Dgv
            If d Is Nothing Then Return New Integer() {}
            Return d.SelectedRows.Cast(Of DataGridViewRow).OrderBy(Function(r) r.Index).Select(Function(r) HandleOf(r)).Where(Function(h) h <> AutoFilterRowHandle).ToArray()
        End Function

        Public ReadOnly Property SelectedRowsCount As Integer
            Get
                Return GetSelectedRows().Length
            End Get
        End Property

        Public Function IsRowSelected(rowHandle As Integer) As Boolean
            If Not OptionsSelection.MultiSelect Then Return rowHandle = _focused AndAlso rowHandle <> InvalidRowHandle
            Dim index = DgvIndexOf(rowHandle)
            Return index >= 0 AndAlso Dgv.Rows(index).Selected
        End Function

        Public Sub ClearSelection()
            Dgv?.ClearSelection()
        End Sub

        ''' <summary>Sizes every visible column to its content.</summary>
        Public Sub BestFitColumns()
            Dim d = Dgv
            If d Is Nothing Then Return
            For Each c As DataGridViewColumn In d.Columns
                If Not c.Visible Then Continue For
                Try
                    d.AutoResizeColumn(c.Index, DataGridViewAutoSizeColumnMode.AllCells)
                Catch ex As Exception When TypeOf ex Is NotImplementedException OrElse TypeOf ex Is InvalidOperationException
                    Dim widest = TextRenderer.MeasureText(c.HeaderText, d.ColumnHeadersDefaultCellStyle.Font).Width
                    For Each gr As DataGridViewRow In d.Rows
                        widest = Math.Max(widest, TextRenderer.MeasureText(Convert.ToString(gr.Cells(c.Index).FormattedValue), d.Font).Width)
                    Next
                    c.Width = widest + 12
                End Try
                Dim col = TryCast(c.Tag, GridColumn)
                If col IsNot Nothing AndAlso OptionsView.ShowFooter AndAlso col.Summary.Count > 0 Then
                    c.Width = Math.Max(c.Width, TextRenderer.MeasureText(FooterText(col), GridControl.Footer.Font).Width + 12)
                End If
                ' Fitted widths are clamped to 40..400 pixels in this stub, so long content is cut
                ' off at 400; DevExpress best fit has no such fixed bounds.
                c.Width = Math.Min(Math.Max(c.Width, 40), 400)
            Next
            InvalidateFooter()
        End Sub

        Public Sub ShowFindPanel()
            If GridControl Is Nothing Then Return
            GridControl.FindPanel.Visible = True
            GridControl.FindBox.Focus()
        End Sub

        Public Sub HideFindPanel()
            If GridControl Is Nothing OrElse Not GridControl.FindPanel.Visible Then Return
            GridControl.FindPanel.Visible = False
            If GridControl.FindBox.Text <> "" Then GridControl.FindBox.Text = ""
        End Sub
#End Region

#Region "Helpers and DataGridView events"
        Private Function HandleOf(gr As DataGridViewRow) As Integer
            If TypeOf gr.Tag Is Integer Then Return CInt(gr.Tag)
            If TypeOf gr.Tag Is GroupInfo Then Return CType(gr.Tag, GroupInfo).Handle
            Return InvalidRowHandle
        End Function

        Private Function DgvIndexOf(rowHandle As Integer) As Integer
            Dim d = Dgv
            If d Is Nothing Then Return -1
            If rowHandle >= 0 Then Return If(rowHandle < _dgvIndex.Count, _dgvIndex(rowHandle), -1)
            For Each gr As DataGridViewRow In d.Rows
                If HandleOf(gr) = rowHandle Then Return gr.Index
            Next
            Return -1
        End Function

        Private Function ColumnAt(index As Integer) As GridColumn
            If index < 0 OrElse index >= Dgv.Columns.Count Then Return Nothing
            Return TryCast(Dgv.Columns(index).Tag, GridColumn)
        End Function

        Friend Function DisplayText(c As GridColumn, value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) OrElse TypeOf value Is Byte() Then Return ""
            If TypeOf c.ColumnEdit Is RepositoryItemLookUpEdit Then Return CType(c.ColumnEdit, RepositoryItemLookUpEdit).GetDisplayText(value)
            If c.DisplayFormat.FormatType <> FormatType.None Then Return c.DisplayFormat.GetDisplayText(value)
            Return value.ToString()
        End Function

        Private Function GroupText(gi As GroupInfo) As String
            Dim text = _groupColumn.Caption & ": " & DisplayText(_groupColumn, gi.Value)
            For Each item In GroupSummary
                text &= " " & FormatSummary(item.DisplayFormat, SummaryValue(item.SummaryType, item.FieldName, gi.Rows))
            Next
            Return text
        End Function

        Private Sub OnCellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim gr = Dgv.Rows(e.RowIndex)
            Dim c = ColumnAt(e.ColumnIndex)
            If c Is Nothing OrElse Not TypeOf gr.Tag Is Integer Then Return
            Dim h = CInt(gr.Tag)
            If h < 0 Then Return
            Dim value = _rows(h)(c.FieldName)
            If TypeOf c.DgvColumn Is DataGridViewTextBoxColumn OrElse TypeOf c.DgvColumn Is DataGridViewLinkColumn Then
                e.Value = DisplayText(c, value)
                e.FormattingApplied = True
            End If
            Select Case c.AppearanceCell.TextOptions.HAlignment
                Case HorzAlignment.Near : e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                Case HorzAlignment.Center : e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Case HorzAlignment.Far : e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End Select
            Dim rowLook As New AppearanceObject
            ' RowStyle is raised from CellFormatting, so here a handler runs once for every cell
            ' of the row, on each formatting pass, with a fresh AppearanceObject each time;
            ' DevExpress raises RowStyle once per painted row.
            RaiseEvent RowStyle(Me, New RowStyleEventArgs(h, rowLook))
            ApplyLook(e.CellStyle, rowLook, False)
            Dim cellLook As New AppearanceObject
            RaiseEvent RowCellStyle(Me, New RowCellStyleEventArgs(h, c, cellLook))
            ApplyLook(e.CellStyle, cellLook, True)
        End Sub

        Private Shared Sub ApplyLook(style As DataGridViewCellStyle, look As AppearanceObject, alsoSelected As Boolean)
            If look.Font IsNot Nothing Then style.Font = look.Font
            If Not look.BackColor.IsEmpty Then
                style.BackColor = look.BackColor
                If alsoSelected Then style.SelectionBackColor = look.BackColor : style.SelectionForeColor = If(look.ForeColor.IsEmpty, SystemColors.ControlText, look.ForeColor)
            End If
            If Not look.ForeColor.IsEmpty Then
                style.ForeColor = look.ForeColor
                If alsoSelected Then style.SelectionForeColor = look.ForeColor
            End If
        End Sub

        Private Sub OnCellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim gr = Dgv.Rows(e.RowIndex)
            If TypeOf gr.Tag Is GroupInfo Then
                PaintGroupCell(e, CType(gr.Tag, GroupInfo), gr.Selected)
                Return
            End If
            Dim c = ColumnAt(e.ColumnIndex)
            If c Is Nothing Then Return
            Dim args As New RowCellCustomDrawEventArgs(HandleOf(gr), c)
            RaiseEvent CustomDrawCell(Me, args)
            If args.Handled Then
                e.PaintBackground(e.CellBounds, gr.Selected)
                e.Handled = True
            End If
        End Sub

        ''' <summary>
        ''' Paints one cell of a group row: its background and the part of the group text (caption, value, group
        ''' summaries) that falls inside it, so the text runs across the whole row.
        ''' </summary>
        Private Sub PaintGroupCell(e As DataGridViewCellPaintingEventArgs, gi As GroupInfo, selected As Boolean)
            e.Handled = True
            If _groupColumn Is Nothing Then Return
            Dim own = Dgv.Columns(e.ColumnIndex)
            Dim before = Dgv.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible AndAlso c.DisplayIndex < own.DisplayIndex).Sum(Function(c) c.Width)
            Dim textBounds As New Rectangle(e.CellBounds.X - before + 6, e.CellBounds.Y, Dgv.Columns.GetColumnsWidth(DataGridViewElementStates.Visible), e.CellBounds.Height)
            Dim state = e.Graphics.Save()
            Try
                e.Graphics.SetClip(e.CellBounds)
                Using back As New SolidBrush(If(selected, SystemColors.Highlight, Color.FromArgb(228, 232, 240))), bold As New Font(Dgv.Font, FontStyle.Bold)
                    e.Graphics.FillRectangle(back, e.CellBounds)
                    e.Graphics.DrawLine(SystemPens.ControlDark, e.CellBounds.Left, e.CellBounds.Bottom - 1, e.CellBounds.Right, e.CellBounds.Bottom - 1)
                    Using fore As New SolidBrush(If(selected, SystemColors.HighlightText, SystemColors.ControlText)),
                          format As New StringFormat(StringFormatFlags.NoWrap) With {.LineAlignment = StringAlignment.Center}
                        e.Graphics.DrawString(GroupText(gi), bold, fore, textBounds, format)
                    End Using
                End Using
            Finally
                e.Graphics.Restore(state)
            End Try
        End Sub

        Private Function FooterText(c As GridColumn) As String
            Return String.Join("  ", c.Summary.Where(Function(i) i.SummaryType <> SummaryItemType.None).Select(
                Function(i) FormatSummary(i.DisplayFormat, SummaryValue(i.SummaryType, If(String.IsNullOrEmpty(i.FieldName), c.FieldName, i.FieldName), _rows))))
        End Function

        Private Sub OnFooterPaint(sender As Object, e As PaintEventArgs)
            Dim footer = GridControl.Footer
            e.Graphics.DrawLine(SystemPens.ControlDark, 0, 0, footer.Width, 0)
            For Each c In Columns.List
                If c.DgvColumn Is Nothing OrElse Not c.DgvColumn.Visible OrElse c.Summary.Count = 0 Then Continue For
                Dim rect = Dgv.GetColumnDisplayRectangle(c.DgvColumn.Index, False)
                If rect.Width <= 0 Then Continue For
                Dim text = FooterText(c)
                Dim box As New Rectangle(rect.X + 1, 3, rect.Width - 3, footer.Height - 6)
                e.Graphics.DrawRectangle(SystemPens.ControlDark, box)
                TextRenderer.DrawText(e.Graphics, text, footer.Font, box, SystemColors.ControlText, TextFormatFlags.VerticalCenter Or TextFormatFlags.Right Or TextFormatFlags.EndEllipsis)
            Next
        End Sub

        Private Sub OnCellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
            If e.RowIndex < 0 Then Return
            Dim h = HandleOf(Dgv.Rows(e.RowIndex))
            If h = AutoFilterRowHandle Then Return
            RaiseEvent RowClick(Me, New RowClickEventArgs(h))
        End Sub

        Private Sub OnCurrentCellChanged(sender As Object, e As EventArgs)
            If _building Then Return
            Dim d = Dgv
            If d.CurrentCell Is Nothing OrElse d.CurrentCell.RowIndex < 0 Then Return
            Dim h = HandleOf(d.Rows(d.CurrentCell.RowIndex))
            If h = AutoFilterRowHandle OrElse h = _focused Then Return
            Dim prev = _focused
            _focused = h
            RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(prev, h))
        End Sub

        Private Function CanEdit(rowIndex As Integer, columnIndex As Integer) As Boolean
            Dim h = HandleOf(Dgv.Rows(rowIndex))
            If h = AutoFilterRowHandle Then Return True
            Dim c = ColumnAt(columnIndex)
            Return h >= 0 AndAlso c IsNot Nothing AndAlso OptionsBehavior.Editable AndAlso c.OptionsColumn.AllowEdit
        End Function

        Private Sub OnCellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs)
            If Not CanEdit(e.RowIndex, e.ColumnIndex) Then
                e.Cancel = True
                Return
            End If
            Dim h = HandleOf(Dgv.Rows(e.RowIndex))
            Dim c = ColumnAt(e.ColumnIndex)
            If h >= 0 AndAlso TypeOf c.ColumnEdit Is RepositoryItemMemoEdit Then
                e.Cancel = True
                If Dgv.IsHandleCreated Then Dgv.BeginInvoke(New Action(Sub() ShowMemoPopup(h, c)))
            End If
        End Sub

        Private Sub OnCellDoubleClick(sender As Object, e As DataGridViewCellEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse Not CanEdit(e.RowIndex, e.ColumnIndex) Then Return
            Dim h = HandleOf(Dgv.Rows(e.RowIndex))
            Dim c = ColumnAt(e.ColumnIndex)
            If h >= 0 AndAlso TypeOf c.ColumnEdit Is RepositoryItemMemoEdit Then ShowMemoPopup(h, c)
        End Sub

        ''' <summary>The pop-up memo editor of a MemoEdit/MemoExEdit column: OK writes the text into the row.</summary>
        Private Sub ShowMemoPopup(rowHandle As Integer, c As GridColumn)
            If _popupOpen OrElse GetDataRow(rowHandle) Is Nothing Then Return
            _popupOpen = True
            Try
                Using f As New Form With {.FormBorderStyle = FormBorderStyle.SizableToolWindow, .StartPosition = FormStartPosition.Manual,
                                          .Size = New Size(Math.Max(c.Width, 260), 200), .ShowInTaskbar = False, .Text = c.Caption},
                      box As New TextBox With {.Multiline = True, .AcceptsReturn = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill},
                      buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 32, .FlowDirection = FlowDirection.RightToLeft}
                    box.Text = Convert.ToString(If(IsDBNull(GetRowCellValue(rowHandle, c.FieldName)), "", GetRowCellValue(rowHandle, c.FieldName)))
                    Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
                    Dim cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
                    buttons.Controls.AddRange(New Control() {cancel, ok})
                    f.Controls.Add(box)
                    f.Controls.Add(buttons)
                    f.CancelButton = cancel
                    Dim index = DgvIndexOf(rowHandle)
                    Dim rect = Dgv.GetCellDisplayRectangle(c.DgvColumn.Index, index, False)
                    f.Location = Dgv.PointToScreen(New Point(rect.Left, rect.Bottom))
                    If f.ShowDialog(Dgv.FindForm()) = DialogResult.OK Then SetRowCellValue(rowHandle, c.FieldName, box.Text)
                End Using
            Finally
                _popupOpen = False
            End Try
        End Sub

        Private Sub OnDirtyStateChanged(sender As Object, e As EventArgs)
            If Dgv.IsCurrentCellDirty AndAlso TypeOf Dgv.CurrentCell Is DataGridViewCheckBoxCell Then Dgv.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub

        Private Sub OnCellValueChanged(sender As Object, e As DataGridViewCellEventArgs)
            If _building OrElse _settingCell OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim gr = Dgv.Rows(e.RowIndex)
            Dim c = ColumnAt(e.ColumnIndex)
            If c Is Nothing Then Return
            Dim h = HandleOf(gr)
            Dim value = gr.Cells(e.ColumnIndex).Value
            If h = AutoFilterRowHandle Then
                _autoFilter(c.FieldName) = Convert.ToString(value)
                If Dgv.IsHandleCreated Then Dgv.BeginInvoke(New Action(AddressOf RefreshRows)) Else RefreshRows()
            ElseIf h >= 0 Then
                Dim r = _rows(h)
                Try
                    r(c.FieldName) = If(value Is Nothing OrElse (TypeOf value Is String AndAlso CStr(value) = "" AndAlso c.ColumnType IsNot GetType(String)), DBNull.Value, value)
                Catch ex As Exception When TypeOf ex Is ArgumentException OrElse TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is DataException
                End Try
                _settingCell = True
                Try
                    gr.Cells(e.ColumnIndex).Value = CellValue(c, r)
                Finally
                    _settingCell = False
                End Try
                InvalidateFooter()
            End If
        End Sub

        Private Sub OnCellContentClick(sender As Object, e As DataGridViewCellEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim c = ColumnAt(e.ColumnIndex)
            Dim h = HandleOf(Dgv.Rows(e.RowIndex))
            Dim link = TryCast(c?.ColumnEdit, RepositoryItemHyperLinkEdit)
            If link Is Nothing OrElse h < 0 OrElse Not CanEdit(e.RowIndex, e.ColumnIndex) Then Return
            link.RaiseOpenLink(Me, New OpenLinkEventArgs(GetRowCellValue(h, c.FieldName)))
        End Sub

        Private Sub OnColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
            If e.Button <> MouseButtons.Left Then Return
            Dim c = ColumnAt(e.ColumnIndex)
            If c Is Nothing Then Return
            ' A left click sorts by that one column only, flipping between ascending and
            ' descending on repeat clicks, and sorting is never cleared. In DevExpress,
            ' Shift-click adds further sort columns and Ctrl-click clears the sort.
            _sortDescending = c Is _sortColumn AndAlso Not _sortDescending
            _sortColumn = c
            For Each dc As DataGridViewColumn In Dgv.Columns
                dc.HeaderCell.SortGlyphDirection = If(dc Is c.DgvColumn, If(_sortDescending, SortOrder.Descending, SortOrder.Ascending), SortOrder.None)
            Next
            RefreshRows()
        End Sub

        Private Sub OnCellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs)
            _dragColumn = Nothing
            If e.RowIndex = -1 AndAlso e.ColumnIndex >= 0 AndAlso e.Button = MouseButtons.Left Then
                _dragColumn = ColumnAt(e.ColumnIndex)
                _dragStart = Dgv.PointToClient(Control.MousePosition)
            End If
        End Sub

        Private Sub OnGridMouseMove(sender As Object, e As MouseEventArgs)
            If _dragColumn Is Nothing OrElse e.Button <> MouseButtons.Left OrElse Not OptionsView.ShowGroupPanel Then Return
            Dim size = SystemInformation.DragSize
            If Math.Abs(e.X - _dragStart.X) < size.Width AndAlso Math.Abs(e.Y - _dragStart.Y) < size.Height Then Return
            Dim name = _dragColumn.FieldName
            _dragColumn = Nothing
            Dgv.DoDragDrop(New DataObject("DevExpress.XtraGrid.Column", name), DragDropEffects.Move)
        End Sub

        Private Sub OnGroupPanelDragEnter(sender As Object, e As DragEventArgs)
            e.Effect = If(e.Data.GetDataPresent("DevExpress.XtraGrid.Column"), DragDropEffects.Move, DragDropEffects.None)
        End Sub

        Private Sub OnGroupPanelDragDrop(sender As Object, e As DragEventArgs)
            Dim c = Columns(CStr(e.Data.GetData("DevExpress.XtraGrid.Column")))
            If c IsNot Nothing Then GroupBy(c)
        End Sub

        Private Sub OnGridKeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.F AndAlso e.Control AndAlso OptionsFind.AllowFindPanel Then ShowFindPanel() : e.Handled = True
        End Sub
#End Region
    End Class

End Namespace
