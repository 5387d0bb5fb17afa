' Stand-in for System.Windows.Forms.DataVisualization.Charting (Mono's assembly throws NotImplementedException): a plain
' chart control that draws its series as lines or columns against a date (or number) X axis and a value Y axis with
' GDI+, optionally with a simple 3D depth, with only the members Melderex's SalesGraph uses.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Text.RegularExpressions

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum ChartValueType
        Auto
        [Double]
        [Single]
        Int32
        Int64
        [String]
        DateTime
        [Date]
        Time
    End Enum

    ''' <summary>
    ''' Only three chart types exist here. The library's SeriesChartType has many more, such as Bar,
    ''' Area and Pie, and its numeric values differ from these, so integer casts do not map across.
    ''' </summary>
    Public Enum SeriesChartType
        Point
        Line
        Column
    End Enum

    Public Enum ChartDashStyle
        NotSet
        Dash
        DashDot
        DashDotDot
        Dot
        Solid
    End Enum

    Public Enum MarkerStyle
        None
        Square
        Circle
        Diamond
        Triangle
        Cross
        Star4
        Star5
        Star6
        Star10
    End Enum

    Public Enum GradientStyle
        None
        LeftRight
        TopBottom
        Center
        DiagonalLeft
        DiagonalRight
        HorizontalCenter
        VerticalCenter
    End Enum

    Public Enum BorderSkinStyle
        None
        Emboss
        Raised
        Sunken
    End Enum

    Public Enum LightStyle
        None
        Simplistic
        Realistic
    End Enum

    Public Enum AxisEnabled
        Auto
        [True]
        [False]
    End Enum

    Public Enum Docking
        Top
        Right
        Bottom
        Left
    End Enum

    ''' <summary>A named part of a chart; changing what is drawn repaints the chart it belongs to.</summary>
    Public MustInherit Class ChartNamedElement
        Friend Chart As Chart
        Public Property Name As String = ""
        Protected Sub Changed()
            If Chart IsNot Nothing Then Chart.Invalidate()
        End Sub
    End Class

    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits ObjectModel.Collection(Of T)
        Private ReadOnly _chart As Chart
        Friend Sub New(chart As Chart)
            _chart = chart
        End Sub
        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                Dim found = Me.FirstOrDefault(Function(e) e.Name = name)
                If found Is Nothing Then Throw New ArgumentException("A chart element with the name '" & name & "' could not be found.")
                Return found
            End Get
        End Property
        Public Function FindByName(name As String) As T
            Return Me.FirstOrDefault(Function(e) e.Name = name)
        End Function
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            If item.Name <> "" AndAlso FindByName(item.Name) IsNot Nothing Then Throw New ArgumentException("A chart element with the name '" & item.Name & "' already exists.")
            MyBase.InsertItem(index, item)
            item.Chart = _chart
            _chart.Invalidate()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Chart = Nothing
            MyBase.RemoveItem(index)
            _chart.Invalidate()
        End Sub
        Protected Overrides Sub ClearItems()
            For Each e In Me
                e.Chart = Nothing
            Next
            MyBase.ClearItems()
            _chart.Invalidate()
        End Sub
    End Class

    ''' <summary>
    ''' SkinStyle is only stored and nothing here draws a border skin. The library frames the chart
    ''' in the chosen Emboss, Raised or Sunken style.
    ''' </summary>
    Public Class BorderSkin
        Public Property SkinStyle As BorderSkinStyle
    End Class

    Public Class LabelStyle
        Public Property Font As New Font("Microsoft Sans Serif", 8.0F)
        Public Property Format As String = ""
        Public Property IsStaggered As Boolean
        Public Property ForeColor As Color = Color.Black
    End Class

    ''' <summary>
    ''' Interval is stored but never read. Grid lines here always follow the automatically chosen
    ''' label step, whereas in the library a non-zero Interval sets their spacing.
    ''' </summary>
    Public Class Grid
        Public Property Enabled As Boolean = True
        Public Property Interval As Double
        Public Property LineColor As Color = Color.Black
    End Class

    ''' <summary>
    ''' Neither Enabled nor Interval is read. The X axis always gets 3 px ticks at each label and
    ''' the Y axis gets none, while the library honours both settings.
    ''' </summary>
    Public Class TickMark
        Public Property Enabled As Boolean = True
        Public Property Interval As Double
    End Class

    ''' <summary>An axis: Minimum/Maximum (NaN = from the data), labels, grid and line colour.</summary>
    Public Class Axis
        Public Property Enabled As AxisEnabled = AxisEnabled.Auto
        ''' <summary>
        ''' Not read here. Labels keep their font and are only staggered when IsStaggered is set,
        ''' whereas the library's auto-fit may shrink, angle or stagger them on its own.
        ''' </summary>
        Public Property IsLabelAutoFit As Boolean = True
        Public Property IsStartedFromZero As Boolean = True
        Public Property LabelStyle As New LabelStyle
        Public Property LineColor As Color = Color.Black
        Public Property MajorGrid As New Grid
        Public Property MajorTickMark As New TickMark
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
    End Class

    Public Class ChartArea3DStyle
        Private ReadOnly _area As ChartArea
        Private _enable3D As Boolean
        Private _rotation As Integer = 30
        Private _inclination As Integer = 30
        Friend Sub New(area As ChartArea)
            _area = area
        End Sub
        Public Property Enable3D As Boolean
            Get
                Return _enable3D
            End Get
            Set(value As Boolean)
                _enable3D = value
                _area.Repaint()
            End Set
        End Property
        Public Property Rotation As Integer
            Get
                Return _rotation
            End Get
            Set(value As Integer)
                _rotation = value
                _area.Repaint()
            End Set
        End Property
        Public Property Inclination As Integer
            Get
                Return _inclination
            End Get
            Set(value As Integer)
                _inclination = value
                _area.Repaint()
            End Set
        End Property
        ''' <summary>
        ''' IsClustered, IsRightAngleAxes, LightStyle, Perspective and WallWidth are stored but
        ''' never read. The 3D depth drawn here is always 15% of the smaller plot side, with no
        ''' lighting or perspective, unlike the library.
        ''' </summary>
        Public Property IsClustered As Boolean
        Public Property IsRightAngleAxes As Boolean = True
        Public Property LightStyle As LightStyle = LightStyle.Simplistic
        Public Property Perspective As Integer
        Public Property WallWidth As Integer = 7
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public Sub New()
            Area3DStyle = New ChartArea3DStyle(Me)
        End Sub
        Public Sub New(name As String)
            Me.New()
            Me.Name = name
        End Sub
        Public ReadOnly Property Area3DStyle As ChartArea3DStyle
        Public Property AxisX As New Axis With {.IsStartedFromZero = False}
        Public Property AxisY As New Axis
        ''' <summary>
        ''' Never drawn in this stub, and every series is scaled on AxisY. The library draws the
        ''' secondary axis when it is enabled.
        ''' </summary>
        Public Property AxisY2 As New Axis With {.Enabled = AxisEnabled.False}
        Public Property BackColor As Color = Color.Empty
        Public Property BackGradientStyle As GradientStyle
        Public Property BackSecondaryColor As Color = Color.Empty
        Public Property BorderColor As Color = Color.Black
        Public Property BorderDashStyle As ChartDashStyle = ChartDashStyle.NotSet
        Public Property ShadowColor As Color = Color.FromArgb(128, Color.Black)
        Friend Sub Repaint()
            Changed()
        End Sub
    End Class

    Public Class Legend
        Inherits ChartNamedElement
        Public Property Enabled As Boolean = True
        Public Property Alignment As StringAlignment = StringAlignment.Near
        Public Property BackColor As Color = Color.Empty
        Public Property Docking As Docking = Docking.Right
        Public Property Font As New Font("Microsoft Sans Serif", 8.0F)
        ''' <summary>
        ''' Not read. Legend text always keeps its font size, whereas the library's auto-fit may
        ''' shrink it to fit.
        ''' </summary>
        Public Property IsTextAutoFit As Boolean = True
    End Class

    Public Class DataPoint
        Public Sub New(x As Double, y As Double)
            XValue = x
            YValues = {y}
        End Sub
        Public Property XValue As Double
        Public Property YValues As Double()
        Public Property ToolTip As String = ""
    End Class

    Public Class DataPointCollection
        Inherits ObjectModel.Collection(Of DataPoint)
        Private ReadOnly _series As Series
        Friend Sub New(series As Series)
            _series = series
        End Sub

        Friend Shared Function ToDouble(value As Object) As Double
            If TypeOf value Is Date Then Return DirectCast(value, Date).ToOADate()
            Return Convert.ToDouble(value)
        End Function

        Private Shared Function FieldValue(item As Object, field As String) As Object
            If TypeOf item Is DataRowView Then Return DirectCast(item, DataRowView)(field)
            If TypeOf item Is DataRow Then Return DirectCast(item, DataRow)(field)
            Return TypeDescriptor.GetProperties(item)(field).GetValue(item)
        End Function

        Public Function AddXY(xValue As Object, yValue As Object) As Integer
            Add(New DataPoint(ToDouble(xValue), ToDouble(yValue)))
            _series.Repaint()
            Return Count - 1
        End Function

        Public Function AddY(yValue As Object) As Integer
            Return AddXY(Count + 1, yValue)
        End Function

        ''' <summary>One point per item of the sources (rows of a DataView/DataTable, or objects), skipping null values.</summary>
        Public Sub DataBindXY(xValue As IEnumerable, xField As String, yValue As IEnumerable, yFields As String)
            Clear()
            If TypeOf xValue Is DataTable Then xValue = DirectCast(xValue, DataTable).DefaultView
            If TypeOf yValue Is DataTable Then yValue = DirectCast(yValue, DataTable).DefaultView
            Dim xs = xValue.Cast(Of Object)().Select(Function(i) FieldValue(i, xField)).ToList()
            ' yFields is used as one field name. The library accepts a comma-separated list of Y
            ' fields, which is not split here.
            Dim ys = yValue.Cast(Of Object)().Select(Function(i) FieldValue(i, yFields)).ToList()
            For i = 0 To Math.Min(xs.Count, ys.Count) - 1
                If xs(i) Is Nothing OrElse IsDBNull(xs(i)) OrElse ys(i) Is Nothing OrElse IsDBNull(ys(i)) Then Continue For
                Add(New DataPoint(ToDouble(xs(i)), ToDouble(ys(i))))
            Next
            _series.Repaint()
        End Sub
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Private _chartType As SeriesChartType = SeriesChartType.Column
        Private _color As Color = Color.Empty
        Private ReadOnly _custom As New Dictionary(Of String, String)

        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub
        Public Sub New(name As String)
            Me.New()
            Me.Name = name
        End Sub

        Public ReadOnly Property Points As DataPointCollection
        Public Property ChartType As SeriesChartType
            Get
                Return _chartType
            End Get
            Set(value As SeriesChartType)
                _chartType = value
                Changed()
            End Set
        End Property
        Public Property Color As Color
            Get
                Return _color
            End Get
            Set(value As Color)
                _color = value
                Changed()
            End Set
        End Property
        ''' <summary>
        ''' From here on, setting a property does not repaint the chart the way ChartType and Color
        ''' do, so a change shows only on the next paint; the library invalidates on each change.
        ''' Legend, MarkerBorderWidth, LabelBorderWidth, LabelBorderDashStyle, ShadowOffset,
        ''' ShadowColor and YValueType are also never read by the drawing code.
        ''' </summary>
        Public Property Enabled As Boolean = True
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property BorderColor As Color = Color.Empty
        Public Property BorderWidth As Integer = 1
        Public Property BorderDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Public Property MarkerStyle As MarkerStyle = MarkerStyle.None
        Public Property MarkerSize As Integer = 5
        Public Property MarkerStep As Integer = 1
        Public Property MarkerBorderWidth As Integer = 1
        Public Property LabelBorderWidth As Integer = 1
        Public Property LabelBorderDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Public Property ShadowOffset As Integer
        Public Property ShadowColor As Color = Color.FromArgb(128, Color.Black)
        Public Property XValueType As ChartValueType = ChartValueType.Auto
        Public Property YValueType As ChartValueType = ChartValueType.Auto
        ''' <summary>Shown when the mouse is on a point; #VALX, #VALY and #SERIESNAME (with an optional {format}) are replaced.</summary>
        Public Property ToolTip As String = ""

        ''' <summary>Custom properties such as "DrawingStyle".</summary>
        Default Public Property Item(name As String) As String
            Get
                Dim v As String = Nothing
                Return If(_custom.TryGetValue(name, v), v, "")
            End Get
            Set(value As String)
                ' The value is stored and repaints the chart, but no drawing code reads custom
                ' properties, so settings such as DrawingStyle change nothing here, unlike the
                ' library.
                _custom(name) = value
                Changed()
            End Set
        End Property

        Friend Sub Repaint()
            Changed()
        End Sub

        Friend ReadOnly Property IsDateX As Boolean
            Get
                ' Only an explicit DateTime or Date counts as a date axis. With Auto or Time, date
                ' X values appear as OLE Automation numbers, whereas the library switches an Auto
                ' series to DateTime when date X values are added.
                Return XValueType = ChartValueType.DateTime OrElse XValueType = ChartValueType.Date
            End Get
        End Property
    End Class

    ''' <summary>The chart control: a legend, then its first chart area with the series drawn in it.</summary>
    Public Class Chart
        Inherits Control
        Implements ISupportInitialize
        Private Shared ReadOnly Palette As Color() = {Color.FromArgb(65, 140, 240), Color.FromArgb(252, 180, 65), Color.FromArgb(224, 64, 10), Color.FromArgb(5, 100, 146), Color.FromArgb(191, 191, 191), Color.FromArgb(26, 59, 105)}
        Private ReadOnly _hits As New List(Of Tuple(Of PointF, Series, DataPoint))
        Private ReadOnly _tip As New ToolTip()
        Private _tipText As String = ""

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            ChartAreas = New ChartNamedElementCollection(Of ChartArea)(Me)
            Legends = New ChartNamedElementCollection(Of Legend)(Me)
            Series = New ChartNamedElementCollection(Of Series)(Me)
            BackColor = Color.White
        End Sub

        Public ReadOnly Property ChartAreas As ChartNamedElementCollection(Of ChartArea)
        Public ReadOnly Property Legends As ChartNamedElementCollection(Of Legend)
        Public ReadOnly Property Series As ChartNamedElementCollection(Of Series)
        Public Property BackGradientStyle As GradientStyle
        Public Property BackSecondaryColor As Color = Color.Empty
        Public Property BorderlineColor As Color = Color.Black
        Public Property BorderlineDashStyle As ChartDashStyle = ChartDashStyle.NotSet
        Public Property BorderlineWidth As Integer = 1
        Public ReadOnly Property BorderSkin As New BorderSkin

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            PaintChart(e.Graphics, ClientRectangle)
        End Sub

        Private Shared Function MakePen(color As Color, width As Single, style As ChartDashStyle) As Pen
            Dim p As New Pen(color, Math.Max(1, width))
            Select Case style
                Case ChartDashStyle.Dash : p.DashStyle = DashStyle.Dash
                Case ChartDashStyle.DashDot : p.DashStyle = DashStyle.DashDot
                Case ChartDashStyle.DashDotDot : p.DashStyle = DashStyle.DashDotDot
                Case ChartDashStyle.Dot : p.DashStyle = DashStyle.Dot
            End Select
            Return p
        End Function

        Private Shared Sub FillBack(g As Graphics, r As RectangleF, color1 As Color, color2 As Color, style As GradientStyle)
            If r.Width < 1 OrElse r.Height < 1 OrElse color1.IsEmpty Then Return
            If style = GradientStyle.None Then
                Using b As New SolidBrush(color1)
                    g.FillRectangle(b, r)
                End Using
                Return
            End If
            Dim mode = LinearGradientMode.Vertical
            ' Center, HorizontalCenter and VerticalCenter become a one-way linear gradient here.
            ' The library draws Center radially and mirrors the two Center styles about the
            ' middle.
            Select Case style
                Case GradientStyle.LeftRight, GradientStyle.VerticalCenter : mode = LinearGradientMode.Horizontal
                Case GradientStyle.DiagonalLeft : mode = LinearGradientMode.ForwardDiagonal
                Case GradientStyle.DiagonalRight : mode = LinearGradientMode.BackwardDiagonal
            End Select
            Using b As New LinearGradientBrush(r, color1, If(color2.IsEmpty, Color.White, color2), mode)
                g.FillRectangle(b, r)
            End Using
        End Sub

        Private Function SeriesColor(s As Series) As Color
            Return If(s.Color.IsEmpty, Palette(Series.IndexOf(s) Mod Palette.Length), s.Color)
        End Function

        ''' <summary>Draws the whole chart into bounds.</summary>
        Friend Sub PaintChart(g As Graphics, bounds As Rectangle)
            g.SmoothingMode = SmoothingMode.AntiAlias
            _hits.Clear()
            FillBack(g, bounds, BackColor, BackSecondaryColor, BackGradientStyle)
            If BorderlineDashStyle <> ChartDashStyle.NotSet AndAlso BorderlineWidth > 0 Then
                Using p = MakePen(BorderlineColor, BorderlineWidth, BorderlineDashStyle)
                    g.DrawRectangle(p, bounds.X + BorderlineWidth \ 2, bounds.Y + BorderlineWidth \ 2, bounds.Width - BorderlineWidth, bounds.Height - BorderlineWidth)
                End Using
            End If
            Dim inner As RectangleF = Rectangle.Inflate(bounds, -8, -8)
            Dim shown = Series.Where(Function(s) s.Enabled).ToList()
            ' Only the first enabled legend is drawn, whereas the library draws every enabled
            ' legend.
            Dim legend = Legends.FirstOrDefault(Function(l) l.Enabled)
            If legend IsNot Nothing AndAlso shown.Count > 0 Then inner = DrawLegend(g, legend, inner, shown)
            ' Only the first chart area is drawn, so series assigned to any other existing area
            ' never appear. The library lays out and draws every area.
            If ChartAreas.Count > 0 Then DrawArea(g, ChartAreas(0), inner, shown)
        End Sub

        ''' <summary>Draws a colour box and the name of each series at the legend's docking side; returns the space left.</summary>
        Private Function DrawLegend(g As Graphics, legend As Legend, r As RectangleF, shown As List(Of Series)) As RectangleF
            Dim rowHeight = legend.Font.GetHeight(g) + 4
            Dim widths = shown.Select(Function(s) g.MeasureString(s.Name, legend.Font).Width + rowHeight + 8).ToList()
            Dim horizontal = legend.Docking = Docking.Top OrElse legend.Docking = Docking.Bottom
            Dim box As SizeF = If(horizontal, New SizeF(widths.Sum(), rowHeight), New SizeF(widths.Max(), rowHeight * shown.Count))
            Dim x As Single
            Select Case legend.Alignment
                Case StringAlignment.Center : x = If(horizontal, r.X + (r.Width - box.Width) / 2, 0)
                Case StringAlignment.Far : x = If(horizontal, r.Right - box.Width, 0)
                Case Else : x = If(horizontal, r.X, 0)
            End Select
            Dim origin As PointF
            Select Case legend.Docking
                Case Docking.Top : origin = New PointF(x, r.Y) : r = RectangleF.FromLTRB(r.Left, r.Top + box.Height + 4, r.Right, r.Bottom)
                Case Docking.Bottom : origin = New PointF(x, r.Bottom - box.Height) : r = RectangleF.FromLTRB(r.Left, r.Top, r.Right, r.Bottom - box.Height - 4)
                Case Docking.Left : origin = New PointF(r.X, r.Y) : r = RectangleF.FromLTRB(r.Left + box.Width + 4, r.Top, r.Right, r.Bottom)
                Case Else : origin = New PointF(r.Right - box.Width, r.Y) : r = RectangleF.FromLTRB(r.Left, r.Top, r.Right - box.Width - 4, r.Bottom)
            End Select
            FillBack(g, New RectangleF(origin, box), legend.BackColor, Color.Empty, GradientStyle.None)
            Dim p = origin
            For i = 0 To shown.Count - 1
                Using b As New SolidBrush(SeriesColor(shown(i)))
                    g.FillRectangle(b, p.X + 2, p.Y + 3, rowHeight - 6, rowHeight - 6)
                End Using
                g.DrawString(shown(i).Name, legend.Font, Brushes.Black, p.X + rowHeight, p.Y + 2)
                If horizontal Then p.X += widths(i) Else p.Y += rowHeight
            Next
            Return r
        End Function

        Private Shared Function NiceStep(range As Double, count As Integer) As Double
            If range <= 0 OrElse count < 1 Then Return 1
            Dim raw = range / count
            Dim mag = Math.Pow(10, Math.Floor(Math.Log10(raw)))
            Dim f = raw / mag
            Return If(f <= 1, 1, If(f <= 2, 2, If(f <= 5, 5, 10))) * mag
        End Function

        Private Shared Function DateStep(range As Double, count As Integer) As Double
            Dim raw = range / Math.Max(1, count)
            For Each days In {1.0, 2, 7, 14, 30, 61, 91, 182, 365}
                If days >= raw Then Return days
            Next
            Return NiceStep(range / 365, count) * 365
        End Function

        ''' <summary>Axes, grid, labels and the series of the area, flat or (Enable3D) with depth.</summary>
        Private Sub DrawArea(g As Graphics, area As ChartArea, r As RectangleF, shown As List(Of Series))
            Dim mine = shown.Where(Function(s) s.ChartArea = area.Name OrElse ChartAreas.FindByName(s.ChartArea) Is Nothing).ToList()
            Dim points = mine.SelectMany(Function(s) s.Points).ToList()
            Dim isDate = mine.Any(Function(s) s.IsDateX)
            Dim columns = mine.Where(Function(s) s.ChartType = SeriesChartType.Column).ToList()
            Dim xs = points.Select(Function(p) p.XValue).Distinct().OrderBy(Function(v) v).ToList()
            Dim spacing As Double = 1
            If xs.Count > 1 Then spacing = Enumerable.Range(1, xs.Count - 1).Min(Function(i) xs(i) - xs(i - 1))

            Dim xMin = If(Double.IsNaN(area.AxisX.Minimum), If(xs.Count > 0, xs.First() - If(columns.Count > 0, spacing / 2, 0), 0), area.AxisX.Minimum)
            Dim xMax = If(Double.IsNaN(area.AxisX.Maximum), If(xs.Count > 0, xs.Last() + If(columns.Count > 0, spacing / 2, 0), 1), area.AxisX.Maximum)
            If xMax <= xMin Then xMax = xMin + 1
            Dim ys = points.Select(Function(p) p.YValues(0)).ToList()
            Dim yMin = If(Double.IsNaN(area.AxisY.Minimum), If(ys.Count > 0, ys.Min(), 0), area.AxisY.Minimum)
            Dim yMax = If(Double.IsNaN(area.AxisY.Maximum), If(ys.Count > 0, ys.Max(), 1), area.AxisY.Maximum)
            If area.AxisY.IsStartedFromZero AndAlso Double.IsNaN(area.AxisY.Minimum) Then yMin = Math.Min(yMin, 0)
            If yMax <= yMin Then yMax = yMin + 1

            Dim xFont = area.AxisX.LabelStyle.Font, yFont = area.AxisY.LabelStyle.Font
            Dim yStep = NiceStep(yMax - yMin, Math.Max(2, CInt(r.Height / 40)))
            Dim yTicks As New List(Of Double)
            Dim t = Math.Ceiling(yMin / yStep) * yStep
            While t <= yMax + yStep / 1000
                yTicks.Add(t)
                t += yStep
            End While
            Dim xFormat = area.AxisX.LabelStyle.Format
            Dim xLabel = Function(v As Double) If(isDate, Date.FromOADate(v).ToString(If(xFormat = "", "d", xFormat)), v.ToString(xFormat))
            Dim yLabel = Function(v As Double) v.ToString(area.AxisY.LabelStyle.Format)
            Dim yAxisShown = area.AxisY.Enabled <> AxisEnabled.False
            Dim xAxisShown = area.AxisX.Enabled <> AxisEnabled.False
            Dim yLabelWidth = If(yAxisShown AndAlso yTicks.Count > 0, yTicks.Max(Function(v) g.MeasureString(yLabel(v), yFont).Width) + 6, 4)
            Dim staggered = area.AxisX.LabelStyle.IsStaggered
            Dim xLabelHeight = If(xAxisShown, xFont.GetHeight(g) * If(staggered, 2, 1) + 6, 4)
            Dim plot = RectangleF.FromLTRB(r.Left + yLabelWidth, r.Top + 6, r.Right - 10, r.Bottom - xLabelHeight)

            ' 3D: the back wall is the front plot moved by (dx, dy); series get a slot of that depth each.
            Dim dx, dy As Single
            If area.Area3DStyle.Enable3D Then
                Dim depth = Math.Min(plot.Width, plot.Height) * 0.15F
                dx = CSng(depth * Math.Sin(area.Area3DStyle.Rotation * Math.PI / 180))
                dy = CSng(-depth * Math.Sin(area.Area3DStyle.Inclination * Math.PI / 180))
                plot = RectangleF.FromLTRB(plot.Left + Math.Max(0, -dx), plot.Top + Math.Max(0, -dy), plot.Right - Math.Max(0, dx), plot.Bottom - Math.Max(0, dy))
            End If
            If plot.Width < 10 OrElse plot.Height < 10 Then Return
            Dim back = plot
            back.Offset(dx, dy)
            Dim px = Function(v As Double) CSng(plot.Left + (v - xMin) / (xMax - xMin) * plot.Width)
            Dim py = Function(v As Double) CSng(plot.Bottom - (v - yMin) / (yMax - yMin) * plot.Height)

            FillBack(g, back, area.BackColor, area.BackSecondaryColor, area.BackGradientStyle)
            If dx <> 0 OrElse dy <> 0 Then
                Using wall As New SolidBrush(Color.FromArgb(40, Color.Gray))
                    g.FillPolygon(wall, {New PointF(plot.Left, plot.Bottom), New PointF(plot.Right, plot.Bottom), New PointF(back.Right, back.Bottom), New PointF(back.Left, back.Bottom)})
                    g.FillPolygon(wall, {New PointF(plot.Left, plot.Top), New PointF(plot.Left, plot.Bottom), New PointF(back.Left, back.Bottom), New PointF(back.Left, back.Top)})
                End Using
            End If
            If area.AxisY.MajorGrid.Enabled Then
                Using p As New Pen(area.AxisY.MajorGrid.LineColor)
                    For Each v In yTicks
                        g.DrawLine(p, plot.Left, py(v), plot.Left + dx, py(v) + dy)
                        g.DrawLine(p, back.Left, py(v) + dy, back.Right, py(v) + dy)
                    Next
                End Using
            End If
            If area.BorderDashStyle <> ChartDashStyle.NotSet Then
                Using p = MakePen(area.BorderColor, 1, area.BorderDashStyle)
                    g.DrawRectangle(p, back.X, back.Y, back.Width, back.Height)
                End Using
            End If

            ' X labels on whole days (dates) or nice steps, as many as fit.
            Dim xLabelWidth = g.MeasureString(xLabel(xMin), xFont).Width + 8
            Dim fit = Math.Max(1, CInt(plot.Width / xLabelWidth) * If(staggered, 2, 1))
            Dim xStep = If(isDate, DateStep(xMax - xMin, fit), NiceStep(xMax - xMin, fit))
            Dim xTicks As New List(Of Double)
            t = Math.Ceiling(xMin / xStep) * xStep
            While t <= xMax + xStep / 1000
                xTicks.Add(t)
                t += xStep
            End While
            If area.AxisX.MajorGrid.Enabled Then
                Using p As New Pen(area.AxisX.MajorGrid.LineColor)
                    For Each v In xTicks
                        g.DrawLine(p, px(v) + dx, back.Top, px(v) + dx, back.Bottom)
                    Next
                End Using
            End If
            If yAxisShown Then
                Using p As New Pen(area.AxisY.LineColor), b As New SolidBrush(area.AxisY.LabelStyle.ForeColor), sf As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
                    g.DrawLine(p, plot.Left, plot.Top, plot.Left, plot.Bottom)
                    For Each v In yTicks
                        g.DrawString(yLabel(v), yFont, b, New RectangleF(r.Left, py(v) - 10, yLabelWidth - 4, 20), sf)
                    Next
                End Using
            End If
            If xAxisShown Then
                Using p As New Pen(area.AxisX.LineColor), b As New SolidBrush(area.AxisX.LabelStyle.ForeColor), sf As New StringFormat With {.Alignment = StringAlignment.Center}
                    g.DrawLine(p, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
                    Dim lineHeight = xFont.GetHeight(g)
                    For i = 0 To xTicks.Count - 1
                        Dim x = px(xTicks(i))
                        g.DrawLine(p, x, plot.Bottom, x, plot.Bottom + 3)
                        Dim y = plot.Bottom + 4 + If(staggered AndAlso i Mod 2 = 1, lineHeight, 0)
                        g.DrawString(xLabel(xTicks(i)), xFont, b, New RectangleF(x - xLabelWidth, y, xLabelWidth * 2, lineHeight + 2), sf)
                    Next
                End Using
            End If

            ' The series, clipped to the plot (and its depth).
            Dim state = g.Save()
            g.SetClip(RectangleF.Union(RectangleF.Inflate(plot, 1, 1), RectangleF.Inflate(back, 1, 1)))
            Dim baseline = py(If(yMin > 0, yMin, If(yMax < 0, yMax, 0)))
            Dim slotWidth = CSng(spacing / (xMax - xMin) * plot.Width * 0.8)
            If xs.Count < 2 Then slotWidth = plot.Width / 10
            ' Back to front: in 3D later series lie further back.
            For si = mine.Count - 1 To 0 Step -1
                Dim s = mine(si)
                Dim color = SeriesColor(s)
                Dim z0 = CSng(si / mine.Count), z1 = CSng((si + 1) / mine.Count)
                Dim pts = s.Points.OrderBy(Function(p) p.XValue).ToList()
                Dim screen = pts.Select(Function(p) New PointF(px(p.XValue) + z0 * dx, py(p.YValues(0)) + z0 * dy)).ToList()
                If s.ChartType = SeriesChartType.Column Then
                    Dim ci = columns.IndexOf(s)
                    Dim w = If(area.Area3DStyle.Enable3D, slotWidth, slotWidth / columns.Count)
                    Dim offset = If(area.Area3DStyle.Enable3D, -slotWidth / 2, -slotWidth / 2 + ci * w)
                    For i = 0 To pts.Count - 1
                        Dim top = Math.Min(screen(i).Y, baseline + z0 * dy), bottom = Math.Max(screen(i).Y, baseline + z0 * dy)
                        Dim bar As New RectangleF(screen(i).X + offset, top, w, bottom - top)
                        If dx <> 0 OrElse dy <> 0 Then
                            Dim ddx = (z1 - z0) * dx, ddy = (z1 - z0) * dy
                            Using dark As New SolidBrush(ControlPaint.Dark(color)), light As New SolidBrush(ControlPaint.Light(color))
                                g.FillPolygon(light, {New PointF(bar.Left, bar.Top), New PointF(bar.Right, bar.Top), New PointF(bar.Right + ddx, bar.Top + ddy), New PointF(bar.Left + ddx, bar.Top + ddy)})
                                g.FillPolygon(dark, {New PointF(bar.Right, bar.Top), New PointF(bar.Right, bar.Bottom), New PointF(bar.Right + ddx, bar.Bottom + ddy), New PointF(bar.Right + ddx, bar.Top + ddy)})
                            End Using
                        End If
                        Using b As New SolidBrush(color)
                            g.FillRectangle(b, bar)
                        End Using
                        If Not s.BorderColor.IsEmpty AndAlso s.BorderWidth > 0 Then
                            Using p = MakePen(s.BorderColor, s.BorderWidth, s.BorderDashStyle)
                                g.DrawRectangle(p, bar.X, bar.Y, bar.Width, bar.Height)
                            End Using
                        End If
                    Next
                Else
                    If (dx <> 0 OrElse dy <> 0) AndAlso screen.Count > 1 Then
                        Dim ddx = (z1 - z0) * dx, ddy = (z1 - z0) * dy
                        Using b As New SolidBrush(color), p As New Pen(ControlPaint.Dark(color))
                            For i = 1 To screen.Count - 1
                                Dim quad = {screen(i - 1), screen(i), New PointF(screen(i).X + ddx, screen(i).Y + ddy), New PointF(screen(i - 1).X + ddx, screen(i - 1).Y + ddy)}
                                g.FillPolygon(b, quad)
                                g.DrawPolygon(p, quad)
                            Next
                        End Using
                    ElseIf s.ChartType = SeriesChartType.Line AndAlso screen.Count > 1 Then
                        Using p = MakePen(color, s.BorderWidth, s.BorderDashStyle)
                            g.DrawLines(p, screen.ToArray())
                        End Using
                    End If
                    If s.MarkerStyle <> MarkerStyle.None OrElse s.ChartType = SeriesChartType.Point Then
                        For i = 0 To screen.Count - 1 Step Math.Max(1, s.MarkerStep)
                            DrawMarker(g, If(s.MarkerStyle = MarkerStyle.None, MarkerStyle.Circle, s.MarkerStyle), screen(i), s.MarkerSize, color)
                        Next
                    End If
                End If
                For i = 0 To pts.Count - 1
                    _hits.Add(Tuple.Create(screen(i), s, pts(i)))
                Next
            Next
            g.Restore(state)
        End Sub

        Private Shared Sub DrawMarker(g As Graphics, style As MarkerStyle, c As PointF, size As Integer, color As Color)
            Dim h = size / 2.0F
            Dim shape As PointF()
            Select Case style
                Case MarkerStyle.Circle
                    Using b As New SolidBrush(color)
                        g.FillEllipse(b, c.X - h, c.Y - h, size, size)
                    End Using
                    Return
                Case MarkerStyle.Diamond : shape = {New PointF(c.X, c.Y - h), New PointF(c.X + h, c.Y), New PointF(c.X, c.Y + h), New PointF(c.X - h, c.Y)}
                Case MarkerStyle.Triangle : shape = {New PointF(c.X, c.Y - h), New PointF(c.X + h, c.Y + h), New PointF(c.X - h, c.Y + h)}
                Case MarkerStyle.Cross : shape = {New PointF(c.X - h / 3, c.Y - h), New PointF(c.X + h / 3, c.Y - h), New PointF(c.X + h / 3, c.Y - h / 3), New PointF(c.X + h, c.Y - h / 3), New PointF(c.X + h, c.Y + h / 3), New PointF(c.X + h / 3, c.Y + h / 3), New PointF(c.X + h / 3, c.Y + h), New PointF(c.X - h / 3, c.Y + h), New PointF(c.X - h / 3, c.Y + h / 3), New PointF(c.X - h, c.Y + h / 3), New PointF(c.X - h, c.Y - h / 3), New PointF(c.X - h / 3, c.Y - h / 3)}
                Case MarkerStyle.Star4, MarkerStyle.Star5, MarkerStyle.Star6, MarkerStyle.Star10
                    Dim n = If(style = MarkerStyle.Star4, 4, If(style = MarkerStyle.Star5, 5, If(style = MarkerStyle.Star6, 6, 10)))
                    shape = Enumerable.Range(0, n * 2).Select(Function(i) New PointF(c.X + CSng(If(i Mod 2 = 0, h, h / 2) * Math.Sin(i * Math.PI / n)), c.Y - CSng(If(i Mod 2 = 0, h, h / 2) * Math.Cos(i * Math.PI / n)))).ToArray()
                Case Else : shape = {New PointF(c.X - h, c.Y - h), New PointF(c.X + h, c.Y - h), New PointF(c.X + h, c.Y + h), New PointF(c.X - h, c.Y + h)}
            End Select
            Using b As New SolidBrush(color)
                g.FillPolygon(b, shape)
            End Using
        End Sub

        ''' <summary>Shows the tool tip of the series point under the mouse.</summary>
        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            ' A point is hit only within 6 px of its stored position; for a column that is the
            ' point's X and value, not the bar body. The library shows a column's tip anywhere
            ' over the bar.
            Dim hit = _hits.Where(Function(h) Math.Abs(h.Item1.X - e.X) <= 6 AndAlso Math.Abs(h.Item1.Y - e.Y) <= 6).FirstOrDefault()
            Dim text = ""
            If hit IsNot Nothing Then
                Dim s = hit.Item2, p = hit.Item3
                ' Only #VALX, #VALY and #SERIESNAME are replaced. Other library keywords, such as
                ' #INDEX or #PERCENT, stay in the text as written.
                text = Regex.Replace(If(p.ToolTip <> "", p.ToolTip, s.ToolTip), "#(VALX|VALY|SERIESNAME)(\{([^}]*)\})?",
                    Function(m)
                        Dim fmt = m.Groups(3).Value
                        Select Case m.Groups(1).Value
                            Case "VALX" : Return If(s.IsDateX, Date.FromOADate(p.XValue).ToString(If(fmt = "", "d", fmt)), p.XValue.ToString(fmt))
                            Case "VALY" : Return p.YValues(0).ToString(fmt)
                            Case Else : Return s.Name
                        End Select
                    End Function)
            End If
            If text = _tipText Then Return
            _tipText = text
            If text = "" Then _tip.Hide(Me) Else _tip.Show(text, Me, e.X + 12, e.Y + 12)
        End Sub
    End Class

End Namespace
