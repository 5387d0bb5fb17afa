' Stand-in for DevExpress.XtraReports and DevExpress.XtraReports.UI (banded reports): XtraReport lays its bands and
' controls out onto pages, shows them in a preview window (Mono's PrintPreviewDialog needs an installed printer) and
' prints them through a System.Drawing.Printing.PrintDocument. Units are hundredths of an inch. Only the members Melderex
' uses (and its report designers need).
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports System.Drawing.Printing
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting

Namespace DevExpress.XtraReports
    Public Enum ScriptLanguage
        CSharp
        VisualBasic
        JScript
    End Enum
End Namespace

Namespace DevExpress.XtraReports.UI

    ''' <summary>What bindings read while a band is drawn: the report's data source, its detail table and current row.</summary>
    Friend Class ReportRow
        Public ReadOnly Source As Object
        Public ReadOnly Table As DataTable
        Public ReadOnly Row As DataRow
        Public Sub New(source As Object, table As DataTable, row As DataRow)
            Me.Source = source : Me.Table = table : Me.Row = row
        End Sub
    End Class

    ''' <summary>Binds a property (Text) to "Table.Column" or "Column" of the report's (or its own) data source.</summary>
    Public Class XRBinding
        Public Sub New(propertyName As String, dataSource As Object, dataMember As String)
            Me.New(propertyName, dataSource, dataMember, "")
        End Sub
        Public Sub New(propertyName As String, dataSource As Object, dataMember As String, formatString As String)
            Me.PropertyName = propertyName : Me.DataSource = dataSource : Me.DataMember = If(dataMember, "") : Me.FormatString = formatString
        End Sub
        Public ReadOnly Property PropertyName As String
        Public ReadOnly Property DataSource As Object
        Public ReadOnly Property DataMember As String
        Public Property FormatString As String

        ''' <summary>The value from the current detail row when the member's table is the detail table, else from that table's first row.</summary>
        Friend Function GetValue(ctx As ReportRow) As Object
            Dim src = If(DataSource, ctx.Source)
            If TypeOf src Is DataView Then src = DirectCast(src, DataView).Table
            Dim table As DataTable = Nothing
            Dim column = DataMember
            Dim dot = DataMember.IndexOf("."c)
            If TypeOf src Is DataSet Then
                Dim ds = DirectCast(src, DataSet)
                If dot > 0 AndAlso ds.Tables.Contains(DataMember.Substring(0, dot)) Then
                    table = ds.Tables(DataMember.Substring(0, dot))
                    column = DataMember.Substring(dot + 1)
                Else
                    table = ctx.Table
                End If
            ElseIf TypeOf src Is DataTable Then
                table = DirectCast(src, DataTable)
                If dot > 0 AndAlso DataMember.Substring(0, dot) = table.TableName Then column = DataMember.Substring(dot + 1)
            End If
            If table Is Nothing OrElse Not table.Columns.Contains(column) Then Return Nothing
            Dim row = If(ctx.Row IsNot Nothing AndAlso ctx.Row.Table Is table, ctx.Row, table.Rows.Cast(Of DataRow).FirstOrDefault(Function(r) r.RowState <> DataRowState.Deleted))
            Return If(row Is Nothing, Nothing, row(column))
        End Function

        Friend Function GetText(ctx As ReportRow) As String
            Dim v = GetValue(ctx)
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            If Not String.IsNullOrEmpty(FormatString) Then Return String.Format(FormatString, v)
            Return Convert.ToString(v)
        End Function
    End Class

    Public Class XRBindingCollection
        Inherits Collection(Of XRBinding)
        Public Overloads Function Add(propertyName As String, dataSource As Object, dataMember As String) As XRBinding
            Return Add(propertyName, dataSource, dataMember, "")
        End Function
        Public Overloads Function Add(propertyName As String, dataSource As Object, dataMember As String, formatString As String) As XRBinding
            Dim b As New XRBinding(propertyName, dataSource, dataMember, formatString)
            Add(b)
            Return b
        End Function
        Public Sub AddRange(bindings As XRBinding())
            For Each b In bindings
                Add(b)
            Next
        End Sub
        Default Public Overloads ReadOnly Property Item(propertyName As String) As XRBinding
            Get
                Return Me.FirstOrDefault(Function(b) String.Equals(b.PropertyName, propertyName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    ''' <summary>Child controls, bands, table rows or cells; adding one makes this collection's owner its parent.</summary>
    Public Class XRCollection(Of T As XRControl)
        Inherits Collection(Of T)
        Private ReadOnly _owner As XRControl
        Friend Sub New(owner As XRControl)
            _owner = owner
        End Sub
        Public Sub AddRange(items As T())
            For Each i In items
                Add(i)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            item.Parent = _owner
        End Sub
    End Class

    ''' <summary>
    ''' Base of report elements. Font, colours, borders, alignment and padding left unset are taken from the parent
    ''' (cell, row, table, band, report), as report styles inherit.
    ''' </summary>
    <DesignTimeVisible(False), ToolboxItem(False)>
    Public Class XRControl
        Inherits Component
        Private Shared ReadOnly DefaultFont As New Font("Times New Roman", 9.75F)
        Private _font As Font
        Private _foreColor, _backColor, _borderColor As Color
        Private _borders As BorderSide?
        Private _borderWidth As Single?
        Private _textAlignment As TextAlignment?
        Private _padding As PaddingInfo?
        Friend Parent As XRControl

        Public Sub New()
            Controls = New XRCollection(Of XRControl)(Me)
        End Sub

        Public ReadOnly Property Controls As XRCollection(Of XRControl)
        Public ReadOnly Property DataBindings As New XRBindingCollection
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Visible As Boolean = True
        Public Property Tag As Object
        Public Property LocationFloat As PointFloat
        Public Property SizeF As SizeF

        Public Property WidthF As Single
            Get
                Return SizeF.Width
            End Get
            Set(value As Single)
                SizeF = New SizeF(value, SizeF.Height)
            End Set
        End Property
        Public Property HeightF As Single
            Get
                Return SizeF.Height
            End Get
            Set(value As Single)
                SizeF = New SizeF(SizeF.Width, value)
            End Set
        End Property
        Public Property Width As Integer
            Get
                Return CInt(WidthF)
            End Get
            Set(value As Integer)
                WidthF = value
            End Set
        End Property
        Public Property Height As Integer
            Get
                Return CInt(HeightF)
            End Get
            Set(value As Integer)
                HeightF = value
            End Set
        End Property

        Public Property Font As Font
            Get
                Return If(_font, If(Parent IsNot Nothing, Parent.Font, DefaultFont))
            End Get
            Set(value As Font)
                _font = value
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return If(Not _foreColor.IsEmpty, _foreColor, If(Parent IsNot Nothing, Parent.ForeColor, Color.Black))
            End Get
            Set(value As Color)
                _foreColor = value
            End Set
        End Property
        Public Property BackColor As Color
            Get
                Return If(Not _backColor.IsEmpty, _backColor, If(Parent IsNot Nothing, Parent.BackColor, Color.Transparent))
            End Get
            Set(value As Color)
                _backColor = value
            End Set
        End Property
        Public Property BorderColor As Color
            Get
                Return If(Not _borderColor.IsEmpty, _borderColor, If(Parent IsNot Nothing, Parent.BorderColor, Color.Black))
            End Get
            Set(value As Color)
                _borderColor = value
            End Set
        End Property
        Public Property Borders As BorderSide
            Get
                Return If(_borders.HasValue, _borders.Value, If(Parent IsNot Nothing, Parent.Borders, BorderSide.None))
            End Get
            Set(value As BorderSide)
                _borders = value
            End Set
        End Property
        Public Property BorderWidth As Single
            Get
                Return If(_borderWidth.HasValue, _borderWidth.Value, If(Parent IsNot Nothing, Parent.BorderWidth, 1.0F))
            End Get
            Set(value As Single)
                _borderWidth = value
            End Set
        End Property
        Public Property TextAlignment As TextAlignment
            Get
                Return If(_textAlignment.HasValue, _textAlignment.Value, If(Parent IsNot Nothing, Parent.TextAlignment, TextAlignment.TopLeft))
            End Get
            Set(value As TextAlignment)
                _textAlignment = value
            End Set
        End Property
        Public Property Padding As PaddingInfo
            Get
                Return If(_padding.HasValue, _padding.Value, If(Parent IsNot Nothing, Parent.Padding, New PaddingInfo(0, 0, 0, 0, 100.0F)))
            End Get
            Set(value As PaddingInfo)
                _padding = value
            End Set
        End Property

        ''' <summary>Text, or the value of its "Text" binding.</summary>
        Friend Function DisplayText(ctx As ReportRow) As String
            Dim b = DataBindings("Text")
            Return If(b IsNot Nothing, b.GetText(ctx), If(Text, ""))
        End Function

        ''' <summary>The height the control takes for this row (controls that grow measure their content).</summary>
        Friend Overridable Function MeasureHeight(g As Graphics, ctx As ReportRow) As Single
            Return HeightF
        End Function

        Friend Overridable Sub Draw(g As Graphics, bounds As RectangleF, ctx As ReportRow)
            DrawBack(g, bounds)
            DrawBorders(g, bounds)
        End Sub

        Protected Friend Sub DrawBack(g As Graphics, r As RectangleF)
            If BackColor.A = 0 Then Return
            Using b As New SolidBrush(BackColor)
                g.FillRectangle(b, r)
            End Using
        End Sub

        Protected Friend Sub DrawBorders(g As Graphics, r As RectangleF)
            Dim sides = Borders
            If sides = BorderSide.None Then Return
            Using p As New Pen(BorderColor, BorderWidth)
                If (sides And BorderSide.Left) <> 0 Then g.DrawLine(p, r.Left, r.Top, r.Left, r.Bottom)
                If (sides And BorderSide.Top) <> 0 Then g.DrawLine(p, r.Left, r.Top, r.Right, r.Top)
                If (sides And BorderSide.Right) <> 0 Then g.DrawLine(p, r.Right, r.Top, r.Right, r.Bottom)
                If (sides And BorderSide.Bottom) <> 0 Then g.DrawLine(p, r.Left, r.Bottom, r.Right, r.Bottom)
            End Using
        End Sub

        Friend Shared Function MakeFormat(alignment As TextAlignment, wrap As Boolean) As StringFormat
            Dim sf As New StringFormat()
            Select Case alignment
                Case TextAlignment.TopCenter, TextAlignment.MiddleCenter, TextAlignment.BottomCenter : sf.Alignment = StringAlignment.Center
                Case TextAlignment.TopRight, TextAlignment.MiddleRight, TextAlignment.BottomRight : sf.Alignment = StringAlignment.Far
                Case Else : sf.Alignment = StringAlignment.Near
            End Select
            Select Case alignment
                Case TextAlignment.MiddleLeft, TextAlignment.MiddleCenter, TextAlignment.MiddleRight, TextAlignment.MiddleJustify : sf.LineAlignment = StringAlignment.Center
                Case TextAlignment.BottomLeft, TextAlignment.BottomCenter, TextAlignment.BottomRight, TextAlignment.BottomJustify : sf.LineAlignment = StringAlignment.Far
                Case Else : sf.LineAlignment = StringAlignment.Near
            End Select
            If Not wrap Then sf.FormatFlags = StringFormatFlags.NoWrap
            Return sf
        End Function
    End Class

    ''' <summary>Text (or its bound value) in a box; CanGrow makes the box as tall as the wrapped text.</summary>
    Public Class XRLabel
        Inherits XRControl
        Public Property CanGrow As Boolean = True
        ''' <summary>
        ''' CanShrink is stored but never read, so a label in this stub is never drawn shorter than
        ''' HeightF; in DevExpress, CanShrink lets a label become shorter than its designed height
        ''' when its content needs less room.
        ''' </summary>
        Public Property CanShrink As Boolean
        Public Property WordWrap As Boolean = True
        Public Property Multiline As Boolean

        Friend Overrides Function MeasureHeight(g As Graphics, ctx As ReportRow) As Single
            If Not CanGrow Then Return HeightF
            Dim inner = Padding.Deflate(New RectangleF(0, 0, WidthF, HeightF))
            Using sf = MakeFormat(TextAlignment, WordWrap)
                Dim size = g.MeasureString(DisplayText(ctx), Font, New SizeF(Math.Max(1, inner.Width), 100000), sf)
                Return Math.Max(HeightF, size.Height + HeightF - inner.Height)
            End Using
        End Function

        Friend Overrides Sub Draw(g As Graphics, bounds As RectangleF, ctx As ReportRow)
            DrawBack(g, bounds)
            Using sf = MakeFormat(TextAlignment, WordWrap), b As New SolidBrush(ForeColor)
                g.DrawString(DisplayText(ctx), Font, b, Padding.Deflate(bounds), sf)
            End Using
            DrawBorders(g, bounds)
        End Sub
    End Class

    Public Class XRTableCell
        Inherits XRLabel
        Public Property Weight As Double = 1
    End Class

    Public Class XRTableRow
        Inherits XRControl
        Public Sub New()
            Cells = New XRCollection(Of XRTableCell)(Me)
        End Sub
        Public ReadOnly Property Cells As XRCollection(Of XRTableCell)
        Public Property Weight As Double = 1
    End Class

    ''' <summary>Rows share the table's height by Weight (growing to fit their cells); cells share its width by Weight.</summary>
    Public Class XRTable
        Inherits XRControl
        Implements ISupportInitialize
        Public Sub New()
            Rows = New XRCollection(Of XRTableRow)(Me)
        End Sub
        Public ReadOnly Property Rows As XRCollection(Of XRTableRow)
        ''' <summary>
        ''' BeginInit and EndInit are empty in this stub, so rows and cells added between them are
        ''' not handled any differently; in DevExpress, the table defers its initialization until
        ''' EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Private Function Layout(g As Graphics, ctx As ReportRow, origin As PointF) As List(Of KeyValuePair(Of XRTableCell, RectangleF))
            Dim cells As New List(Of KeyValuePair(Of XRTableCell, RectangleF))
            Dim rowWeights = Rows.Where(Function(r) r.Visible).Sum(Function(r) r.Weight)
            Dim y = origin.Y
            For Each row In Rows.Where(Function(r) r.Visible)
                Dim h = CSng(HeightF * row.Weight / Math.Max(rowWeights, 0.0001))
                Dim cellWeights = row.Cells.Sum(Function(c) c.Weight)
                Dim x = origin.X
                Dim rowCells As New List(Of KeyValuePair(Of XRTableCell, RectangleF))
                For Each cell In row.Cells
                    Dim w = CSng(WidthF * cell.Weight / Math.Max(cellWeights, 0.0001))
                    cell.SizeF = New SizeF(w, h)
                    If cell.Visible Then h = Math.Max(h, cell.MeasureHeight(g, ctx))
                    rowCells.Add(New KeyValuePair(Of XRTableCell, RectangleF)(cell, New RectangleF(x, y, w, 0)))
                    x += w
                Next
                For Each kv In rowCells
                    cells.Add(New KeyValuePair(Of XRTableCell, RectangleF)(kv.Key, New RectangleF(kv.Value.X, y, kv.Value.Width, h)))
                Next
                y += h
            Next
            Return cells
        End Function

        Friend Overrides Function MeasureHeight(g As Graphics, ctx As ReportRow) As Single
            Dim cells = Layout(g, ctx, PointF.Empty)
            Return If(cells.Count = 0, HeightF, cells.Max(Function(c) c.Value.Bottom))
        End Function

        Friend Overrides Sub Draw(g As Graphics, bounds As RectangleF, ctx As ReportRow)
            DrawBack(g, bounds)
            For Each kv In Layout(g, ctx, bounds.Location)
                If kv.Key.Visible Then kv.Key.Draw(g, kv.Value, ctx)
            Next
        End Sub
    End Class

    ''' <summary>A horizontal line across the middle of its box.</summary>
    Public Class XRLine
        Inherits XRControl
        Public Property LineWidth As Integer = 1
        Friend Overrides Sub Draw(g As Graphics, bounds As RectangleF, ctx As ReportRow)
            Using p As New Pen(ForeColor, LineWidth)
                Dim y = bounds.Top + bounds.Height / 2
                g.DrawLine(p, bounds.Left, y, bounds.Right, y)
            End Using
        End Sub
    End Class

    ''' <summary>Prints a WinForms control: a text box's or label's text, a BarCodeControl's bar code, anything else as an image.</summary>
    Public Class WinControlContainer
        Inherits XRControl
        Public Property WinControl As Control

        Friend Overrides Sub Draw(g As Graphics, bounds As RectangleF, ctx As ReportRow)
            Dim c = WinControl
            If c Is Nothing OrElse Not c.Visible Then Return
            If TypeOf c Is XtraEditors.BarCodeControl Then
                DirectCast(c, XtraEditors.BarCodeControl).DrawBarCode(g, Rectangle.Round(bounds))
            ElseIf TypeOf c Is TextBoxBase OrElse TypeOf c Is Label Then
                If c.BackColor.A > 0 AndAlso Not (TypeOf c Is Label) Then
                    Using b As New SolidBrush(c.BackColor)
                        g.FillRectangle(b, bounds)
                    End Using
                End If
                Dim align = HorizontalAlignment.Left
                If TypeOf c Is TextBox Then align = DirectCast(c, TextBox).TextAlign
                If TypeOf c Is Label Then
                    Select Case DirectCast(c, Label).TextAlign
                        Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter : align = HorizontalAlignment.Center
                        Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight : align = HorizontalAlignment.Right
                    End Select
                End If
                Dim alignment = If(align = HorizontalAlignment.Center, TextAlignment.MiddleCenter, If(align = HorizontalAlignment.Right, TextAlignment.MiddleRight, TextAlignment.MiddleLeft))
                Using sf = MakeFormat(alignment, TypeOf c Is Label OrElse DirectCast(c, TextBoxBase).Multiline), b As New SolidBrush(c.ForeColor)
                    g.DrawString(c.Text, c.Font, b, RectangleF.Inflate(bounds, -2, -1), sf)
                End Using
                Dim bordered = If(TypeOf c Is TextBoxBase, DirectCast(c, TextBoxBase).BorderStyle, DirectCast(c, Label).BorderStyle) <> BorderStyle.None
                If bordered Then g.DrawRectangle(Pens.Black, bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1)
            Else
                Using bmp As New Bitmap(Math.Max(1, c.Width), Math.Max(1, c.Height))
                    c.DrawToBitmap(bmp, New Rectangle(Point.Empty, bmp.Size))
                    g.DrawImage(bmp, bounds)
                End Using
            End If
        End Sub
    End Class

    ''' <summary>A bar code from Text and Symbology (drawn as BarCodeControl draws it).</summary>
    Public Class XRBarCode
        Inherits XRControl
        Public Property Symbology As XtraPrinting.BarCode.BarCodeGeneratorBase = New XtraPrinting.BarCode.Code128Generator()
        ''' <summary>
        ''' AutoModule and Module are stored but Draw ignores both; in DevExpress, Module sets the
        ''' width of the narrowest bar and AutoModule widens the bars to fill the control.
        ''' </summary>
        Public Property AutoModule As Boolean
        ''' <summary>
        ''' ShowText is never read here; in DevExpress, setting it to False hides the text printed
        ''' with the bar code.
        ''' </summary>
        Public Property ShowText As Boolean = True
        Public Property [Module] As Single = 2

        Friend Overrides Sub Draw(g As Graphics, bounds As RectangleF, ctx As ReportRow)
            Using bc As New XtraEditors.BarCodeControl()
                bc.Symbology = Symbology
                bc.Text = DisplayText(ctx)
                bc.Font = Font
                bc.ForeColor = ForeColor
                bc.BackColor = If(BackColor.A = 0, Color.White, BackColor)
                bc.Padding = System.Windows.Forms.Padding.Empty
                bc.DrawBarCode(g, Rectangle.Round(bounds))
            End Using
            DrawBorders(g, bounds)
        End Sub
    End Class

    ''' <summary>A band: its controls at LocationFloat; it grows to the lowest bottom of its controls.</summary>
    Public MustInherit Class Band
        Inherits XRControl
        Public Property Expanded As Boolean = True

        Friend Function MeasureBand(g As Graphics, ctx As ReportRow) As Single
            Dim h = HeightF
            For Each c In Controls.Where(Function(x) x.Visible)
                h = Math.Max(h, c.LocationFloat.Y + c.MeasureHeight(g, ctx))
            Next
            Return h
        End Function

        Friend Sub DrawBand(g As Graphics, x As Single, y As Single, ctx As ReportRow)
            DrawBack(g, New RectangleF(x, y, WidthF, MeasureBand(g, ctx)))
            For Each c In Controls.Where(Function(k) k.Visible)
                c.Draw(g, New RectangleF(x + c.LocationFloat.X, y + c.LocationFloat.Y, c.WidthF, c.MeasureHeight(g, ctx)), ctx)
            Next
        End Sub
    End Class

    ''' <summary>Printed once per row of the detail table.</summary>
    Public Class DetailBand
        Inherits Band
    End Class

    ''' <summary>Drawn in each page's top margin.</summary>
    Public Class TopMarginBand
        Inherits Band
    End Class

    ''' <summary>Drawn in each page's bottom margin.</summary>
    Public Class BottomMarginBand
        Inherits Band
    End Class

    Public Class ReportHeaderBand
        Inherits Band
    End Class

    Public Class ReportFooterBand
        Inherits Band
    End Class

    Public Class PageHeaderBand
        Inherits Band
    End Class

    Public Class PageFooterBand
        Inherits Band
    End Class

    ''' <summary>One laid-out page: bands placed at positions, each with its row.</summary>
    Public Class ReportPage
        Friend ReadOnly Placed As New List(Of Tuple(Of Band, PointF, ReportRow))
        Friend Sub New(size As SizeF)
            Me.Size = size
        End Sub
        ''' <summary>In hundredths of an inch.</summary>
        Public ReadOnly Property Size As SizeF
        ''' <summary>Draws the page onto g, whose units are hundredths of an inch (a printer's, or a 100 dpi bitmap's pixels).</summary>
        Public Sub Draw(g As Graphics)
            For Each p In Placed
                p.Item1.DrawBand(g, p.Item2.X, p.Item2.Y, p.Item3)
            Next
        End Sub
        ''' <summary>The page on white at 100 (times scale) dots per inch, so that a pixel is a report unit (libgdiplus mishandles PageScale).</summary>
        Friend Function Render(Optional scale As Integer = 1) As Bitmap
            Dim bmp = Blank(CInt(Size.Width) * scale, CInt(Size.Height) * scale)
            bmp.SetResolution(100 * scale, 100 * scale)
            Using g = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                g.ScaleTransform(scale, scale)
                Draw(g)
            End Using
            Return bmp
        End Function
        ''' <summary>A bitmap at 100 dots per inch: a pixel is a report unit.</summary>
        Friend Shared Function Blank(width As Integer, height As Integer) As Bitmap
            Dim bmp As New Bitmap(width, height)
            bmp.SetResolution(100, 100)
            Return bmp
        End Function
    End Class

    ''' <summary>The preview window: one page at a time; Print sends the report to the printer.</summary>
    Friend Class ReportPreviewForm
        Inherits Form
        Private ReadOnly _report As XtraReport
        Private ReadOnly _view As New PictureBox() With {.SizeMode = PictureBoxSizeMode.AutoSize, .Location = New Point(10, 10)}
        Private ReadOnly _pageLabel As New ToolStripLabel()
        Private _page As Integer

        Public Sub New(report As XtraReport)
            _report = report
            Text = "Print Preview"
            Size = New Size(920, 760)
            StartPosition = FormStartPosition.CenterScreen
            Dim scroller As New Panel() With {.Dock = DockStyle.Fill, .AutoScroll = True, .BackColor = Color.Gray}
            scroller.Controls.Add(_view)
            Dim bar As New ToolStrip() With {.GripStyle = ToolStripGripStyle.Hidden}
            bar.Items.Add("Print", Nothing, Sub() _report.SendToPrinter())
            bar.Items.Add(New ToolStripSeparator())
            bar.Items.Add("Previous", Nothing, Sub() ShowPage(_page - 1))
            bar.Items.Add(_pageLabel)
            bar.Items.Add("Next", Nothing, Sub() ShowPage(_page + 1))
            bar.Items.Add(New ToolStripSeparator())
            bar.Items.Add("Close", Nothing, Sub() Close())
            Controls.Add(scroller)
            Controls.Add(bar)
            ShowPage(0)
        End Sub

        Private Sub ShowPage(index As Integer)
            If index < 0 OrElse index >= _report.Pages.Count Then Return
            _page = index
            Dim old = _view.Image
            _view.Image = _report.Pages(index).Render()
            If old IsNot Nothing Then old.Dispose()
            _pageLabel.Text = "Page " & (index + 1) & " of " & _report.Pages.Count
        End Sub

        Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
            MyBase.OnFormClosed(e)
            If _view.Image IsNot Nothing Then _view.Image.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' A banded report. CreateDocument raises BeforePrint and lays out the pages: the margin bands in each page's margins,
    ''' the report header once, the page header and footer on each page, the detail band once per row of the detail table
    ''' (DataMember, or the first table, of DataSource; once when there is no data source), the report footer at the end.
    ''' </summary>
    Public Class XtraReport
        Inherits XRControl
        Implements ISupportInitialize
        Private ReadOnly _pages As New List(Of ReportPage)

        Public Sub New()
            Bands = New XRCollection(Of Band)(Me)
        End Sub

        Public ReadOnly Property Bands As XRCollection(Of Band)
        Public Property Margins As New Margins(100, 100, 100, 100)
        Public Property PaperKind As PaperKind = PaperKind.Letter
        Public Property Landscape As Boolean
        Public Property DataSource As Object
        Public Property DataMember As String = ""
        Public Property ScriptLanguage As ScriptLanguage = ScriptLanguage.CSharp
        Public Property Version As String = ""
        Public ReadOnly Property PrintingSystem As New PrintingSystemBase
        Public ReadOnly Property Pages As IList(Of ReportPage)
            Get
                Return _pages.AsReadOnly()
            End Get
        End Property

        Public Event BeforePrint As PrintEventHandler

        ''' <summary>
        ''' BeginInit and EndInit do nothing in this stub; in DevExpress, the report defers its
        ''' initialization until EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Page size in hundredths of an inch, turned for Landscape.</summary>
        Private Function PageSize(Optional turned As Boolean = True) As SizeF
            Dim s As SizeF
            Select Case PaperKind
                Case PaperKind.A4 : s = New SizeF(827, 1169)
                Case PaperKind.A5 : s = New SizeF(583, 827)
                Case PaperKind.Legal : s = New SizeF(850, 1400)
                Case Else : s = New SizeF(850, 1100)
            End Select
            Return If(turned AndAlso Landscape, New SizeF(s.Height, s.Width), s)
        End Function

        Private Function DetailTable() As DataTable
            If TypeOf DataSource Is DataView Then Return DirectCast(DataSource, DataView).Table
            If TypeOf DataSource Is DataTable Then Return DirectCast(DataSource, DataTable)
            Dim ds = TryCast(DataSource, DataSet)
            If ds Is Nothing OrElse ds.Tables.Count = 0 Then Return Nothing
            If Not String.IsNullOrEmpty(DataMember) AndAlso ds.Tables.Contains(DataMember) Then Return ds.Tables(DataMember)
            Return ds.Tables(0)
        End Function

        Private Function VisibleBand(Of T As Band)() As T
            Return Bands.OfType(Of T)().FirstOrDefault(Function(b) b.Visible)
        End Function

        ''' <summary>Raises BeforePrint and lays the report out into Pages.</summary>
        Public Sub CreateDocument()
            RaiseEvent BeforePrint(Me, New PrintEventArgs())
            _pages.Clear()
            Dim size = PageSize()
            Dim table = DetailTable()
            Dim rows As IEnumerable(Of DataRow) = If(table Is Nothing, {CType(Nothing, DataRow)}, table.Rows.Cast(Of DataRow)().Where(Function(r) r.RowState <> DataRowState.Deleted).ToArray())
            Dim bodyTop As Single = Margins.Top
            Dim bodyBottom As Single = size.Height - Margins.Bottom
            Dim left As Single = Margins.Left
            Dim topMargin = VisibleBand(Of TopMarginBand)()
            Dim bottomMargin = VisibleBand(Of BottomMarginBand)()
            Dim pageHeader = VisibleBand(Of PageHeaderBand)()
            Dim pageFooter = VisibleBand(Of PageFooterBand)()
            Dim reportHeader = VisibleBand(Of ReportHeaderBand)()
            Dim reportFooter = VisibleBand(Of ReportFooterBand)()
            Dim detail = VisibleBand(Of DetailBand)()
            Using bmp = ReportPage.Blank(1, 1), g = Graphics.FromImage(bmp)
                Dim noRow As New ReportRow(DataSource, table, Nothing)
                Dim footerHeight = If(pageFooter Is Nothing, 0, pageFooter.MeasureBand(g, noRow))
                Dim page As ReportPage = Nothing
                Dim y, pageStart As Single
                Dim startPage = Sub()
                                    page = New ReportPage(size)
                                    _pages.Add(page)
                                    If topMargin IsNot Nothing Then page.Placed.Add(Tuple.Create(Of Band, PointF, ReportRow)(topMargin, New PointF(left, 0), noRow))
                                    If bottomMargin IsNot Nothing Then page.Placed.Add(Tuple.Create(Of Band, PointF, ReportRow)(bottomMargin, New PointF(left, bodyBottom), noRow))
                                    y = bodyTop
                                    If pageHeader IsNot Nothing Then
                                        page.Placed.Add(Tuple.Create(Of Band, PointF, ReportRow)(pageHeader, New PointF(left, y), noRow))
                                        y += pageHeader.MeasureBand(g, noRow)
                                    End If
                                    pageStart = y
                                End Sub
                Dim endPage = Sub()
                                  If pageFooter IsNot Nothing Then page.Placed.Add(Tuple.Create(Of Band, PointF, ReportRow)(pageFooter, New PointF(left, bodyBottom - footerHeight), noRow))
                              End Sub
                Dim flow = Sub(band As Band, row As DataRow)
                               Dim ctx As New ReportRow(DataSource, table, row)
                               Dim h = band.MeasureBand(g, ctx)
                               If y + h > bodyBottom - footerHeight AndAlso y > pageStart Then
                                   endPage()
                                   startPage()
                               End If
                               page.Placed.Add(Tuple.Create(Of Band, PointF, ReportRow)(band, New PointF(left, y), ctx))
                               y += h
                           End Sub
                startPage()
                If reportHeader IsNot Nothing Then flow(reportHeader, Nothing)
                If detail IsNot Nothing Then
                    For Each r In rows
                        flow(detail, r)
                    Next
                End If
                If reportFooter IsNot Nothing Then flow(reportFooter, Nothing)
                endPage()
            End Using
        End Sub

        ''' <summary>A PrintDocument that prints Pages (laid out first if there are none). StartPrint is raised when it goes to a printer.</summary>
        Public Function CreatePrintDocument() As PrintDocument
            If _pages.Count = 0 Then CreateDocument()
            Dim pd As New PrintDocument() With {.DocumentName = If(Name <> "", Name, [GetType]().Name)}
            Try
                Dim paper = PageSize(False)
                pd.DefaultPageSettings.PaperSize = New PaperSize(PaperKind.ToString(), CInt(paper.Width), CInt(paper.Height))
                pd.DefaultPageSettings.Landscape = Landscape
                pd.DefaultPageSettings.Margins = New Margins(0, 0, 0, 0)
            Catch ex As InvalidPrinterException
                ' No printer: the preview still lays the pages out at the default size.
            End Try
            Dim index = 0
            AddHandler pd.BeginPrint, Sub(sender As Object, e As PrintEventArgs)
                                          index = 0
                                          If e.PrintAction <> PrintAction.PrintToPreview Then PrintingSystem.OnStartPrint(pd)
                                      End Sub
            AddHandler pd.PrintPage, Sub(sender As Object, e As PrintPageEventArgs)
                                         ' libgdiplus misplaces text drawn straight onto a printer's Graphics, so each page goes as a 300 dpi picture.
                                         If index < _pages.Count Then
                                             Using bmp = _pages(index).Render(3)
                                                 e.Graphics.DrawImage(bmp, 0, 0, _pages(index).Size.Width, _pages(index).Size.Height)
                                             End Using
                                         End If
                                         index += 1
                                         e.HasMorePages = index < _pages.Count
                                     End Sub
            Return pd
        End Function

        ''' <summary>Lays the report out and shows its pages in a (non-modal) preview window, from which it can be printed.</summary>
        Public Sub ShowPreview()
            CreateDocument()
            Dim preview As New ReportPreviewForm(Me)
            preview.Show()
        End Sub

        ''' <summary>Lays the report out and prints it on the default printer (a message when there is none).</summary>
        Public Sub Print()
            CreateDocument()
            SendToPrinter()
        End Sub

        Friend Sub SendToPrinter()
            Try
                CreatePrintDocument().Print()
            Catch ex As InvalidPrinterException
                MessageBox.Show(ex.Message, "Print", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
    End Class

End Namespace
