''' <summary>
''' Charts daily sales revenue, investment and profit for the chosen date range, and lets the user
''' drag to rotate the chart when 3D is on. The button handler runs one grouped query and passes
''' each value column to AddSeries, which builds a styled series and widens the shared Y-axis range
''' kept in YMinimum and YMaximum. The mouse handlers work as a drag sequence: MouseDown records the
''' start point and angles, MouseMove rotates from them, and MouseUp clears the start point. The
''' menu items switch the chart type of existing series, and their checked state sets the type of
''' series added later.
''' </summary>
Public Class SalesGraph
    Private YMinimum As Double = Double.MaxValue
    Private YMaximum As Double = Double.MinValue
    Private mouseDownPoint As Point = Point.Empty

    Private origRotation As Integer = 0
    Private origInclination As Integer = 0

    Public Sub New()
        InitializeComponent()
        ' MouseDown is wired here rather than with Handles, so it must stay connected for drags to
        ' record a start point.
        AddHandler chart1.MouseDown, AddressOf chart1_MouseDown
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Cursor = LoadingCursor
        'reset all series
        chart1.Series.Clear()

        Dim DS As New DSRevenue
        Dim DBC As New DBConn
        Dim SQL As String = ""

        ' Style 120 gives a 'yyyy-mm-dd hh:mi:ss' string, so its first 10 characters cast back to
        ' datetime are the sale's midnight, grouping all sales of one calendar day into one row.
        SQL &= "Select" & vbTab & "Cast(left(convert(nvarchar,SaleDate,120), 10) as datetime) as [Date], SUM(TotalAmount) as Revenue, SUM(LastPurchasePrice*Quantity) as Investment, SUM(TotalAmount)-SUM(LastPurchasePrice*Quantity) as Profit "
        SQL &= "From" & vbTab & "newsale n inner join newsaledetail nd on n.saleid=nd.saleid inner join productsmanager pm on nd.productcode=pm.code "
        ' The upper bound is one day past the end picker's value with a strict less-than.
        SQL &= "Where SaleDate >= '" & CStandardDate(dtpStartDate.Value) & "' And SaleDate < '" & CStandardDate(dtpEndDate.Value.AddDays(1)) & "' "
        SQL &= "Group By Cast(left(convert(nvarchar,SaleDate,120), 10) as datetime)"
        SQL &= "Order By Cast(left(convert(nvarchar,SaleDate,120), 10) as datetime)"

        Try
            DBC.Open()
            ' The table name here must match the one read back below. Series are added as
            ' Investment, Revenue, Profit, and that order sets each one's marker and color.
            DBC.FillDataSet(DS, "Revenue", SQL)

            'Sales
            AddSeries(DS.Tables("Revenue").DefaultView, "Date", "Investment")
            AddSeries(DS.Tables("Revenue").DefaultView, "Date", "Revenue")
            AddSeries(DS.Tables("Revenue").DefaultView, "Date", "Profit")

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs on success and on failure, so the connection is closed and the cursor restored
            ' even after the error message box.
            DBC.Close()
            Cursor = Cursors.Default
        End Try

    End Sub

    Sub AddSeries(ByRef DV As DataView, ByVal XField As String, ByVal YField As String, Optional ByVal XAxisValueType As DataVisualization.Charting.ChartValueType = DataVisualization.Charting.ChartValueType.DateTime)
        Dim Series As New DataVisualization.Charting.Series(YField)
        Series.ChartType = IIf(LineGraphToolStripMenuItem.Checked, DataVisualization.Charting.SeriesChartType.Line, DataVisualization.Charting.SeriesChartType.Column)
        Series.BorderColor = Color.FromArgb(180, 26, 59, 105)
        Series.BorderWidth = 2
        Series.BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
        Series.MarkerSize = 7
        Series.LabelBorderWidth = 1
        Series.LabelBorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
        Series.MarkerBorderWidth = 1
        Series.MarkerStep = 1
        Series.ShadowOffset = 2
        Series.ShadowColor = Color.Black

        Series.XValueType = DataVisualization.Charting.ChartValueType.DateTime

        ' ToOADate counts days, so subtracting 1 starts the X axis one day before the earliest
        ' date. The column is always read as Date, whatever XField is.
        chart1.ChartAreas("Default").AxisX.Minimum = DV.ToTable.Compute("Min(Date)", "").ToOADate - 1
        ' The minimum starts at Double.MaxValue, so the first series always sets it. After that it
        ' only decreases. For example, Investment min 200, Revenue min 300 and Profit min 50 leave
        ' the axis at 50.
        chart1.ChartAreas("Default").AxisY.Minimum = IIf(DV.ToTable.Compute("Min(" & YField & ")", "") < YMinimum, DV.ToTable.Compute("Min(" & YField & ")", ""), YMinimum)
        YMinimum = IIf(DV.ToTable.Compute("Min(" & YField & ")", "") < YMinimum, DV.ToTable.Compute("Min(" & YField & ")", ""), YMinimum)
        ' Same running comparison for the maximum, starting from Double.MinValue. Neither field is
        ' reset between button clicks, so the range can only widen.
        chart1.ChartAreas("Default").AxisY.Maximum = IIf(DV.ToTable.Compute("Max(" & YField & ")", "") > YMaximum, DV.ToTable.Compute("Max(" & YField & ")", ""), YMaximum)
        YMaximum = IIf(DV.ToTable.Compute("Max(" & YField & ")", "") > YMaximum, DV.ToTable.Compute("Max(" & YField & ")", ""), YMaximum)

        ' Count is taken before this series is added, so the first series gets a square, the
        ' second a circle, the third a triangle.
        If chart1.Series.Count = 0 Then
            Series.MarkerStyle = DataVisualization.Charting.MarkerStyle.Square
            Series.Color = Color.FromArgb(220, 224, 64, 10)
        ElseIf chart1.Series.Count = 1 Then
            Series.MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            Series.Color = Color.FromArgb(220, 65, 140, 240)
        ElseIf chart1.Series.Count = 2 Then
            Series.MarkerStyle = DataVisualization.Charting.MarkerStyle.Triangle
            Series.Color = Color.FromArgb(220, 252, 180, 65)
        ElseIf chart1.Series.Count = 3 Then
            Series.MarkerStyle = DataVisualization.Charting.MarkerStyle.Diamond
            Series.Color = Color.FromArgb(220, 26, 59, 105)
        ElseIf chart1.Series.Count >= 4 Then
            Series.MarkerStyle = DataVisualization.Charting.MarkerStyle.Star10
        End If
        Series.Points.DataBindXY(DV, XField, DV, YField)
        chart1.Series.Add(Series)

        ' The series was named after YField in its constructor, so it can be found by that name.
        ' #VALX{d} shows the X value as a short date and #VALY{F} shows Y in fixed-point.
        chart1.Series(YField).ToolTip = "Series = " & Series.Name & vbLf & _
        "X value " & vbTab & "= #VALX{d}" & vbLf & _
        "Y value " & vbTab & "= #VALY{F}"

    End Sub

    Private Sub SalesGraph_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Removes the two series named Series1 and Series2 so only queried data is shown.
        chart1.Series.Remove(chart1.Series("Series1"))
        chart1.Series.Remove(chart1.Series("Series2"))

    End Sub


    Private Sub chart1_MouseDown(sender As Object, e As MouseEventArgs)
        ' Only a left-button press with 3D enabled starts a drag. The angles saved here are the
        ' base that MouseMove offsets from.
        If e.Button = MouseButtons.Left AndAlso chart1.ChartAreas("Default").Area3DStyle.Enable3D Then 'remember where the drag starts
            mouseDownPoint = e.Location
            origRotation = chart1.ChartAreas(0).Area3DStyle.Rotation
            origInclination = chart1.ChartAreas(0).Area3DStyle.Inclination
            chart1.Cursor = Cursors.SizeAll
        End If
    End Sub

    Private Sub chart1_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles chart1.MouseMove
        If chart1.ChartAreas("Default").Area3DStyle.Enable3D Then 'move rotation angle degress
            ' An empty point means no drag is in progress, because MouseUp resets it.
            If Not mouseDownPoint.IsEmpty Then 'move if left button is down

                ' Dragging left gives a positive delta, which raises the rotation.
                Dim delta As Integer = mouseDownPoint.X - e.X
                Dim rotation As Integer = origRotation
                Dim i As Integer = 0
                ' Steps one degree per pixel, wrapping at the ends. Starting at 178 with delta 5
                ' it goes 179, 180, then wraps to -180 and steps to -179, ending at -177.
                While i <> delta
                    'rotation is limited to [-180;180] degrees range
                    If delta > 0 Then
                        If rotation >= 180 Then
                            rotation = -180
                        End If
                        rotation += 1
                    Else
                        If rotation <= -180 Then
                            rotation = 180
                        End If
                        rotation -= 1
                    End If
                    i += IIf(delta > 0, 1, -1)
                End While
                chart1.ChartAreas(0).Area3DStyle.Rotation = rotation

                'Rotate vertically
                delta = e.Y - mouseDownPoint.Y
                Dim inclination As Integer = origInclination
                i = 0
                ' Same stepping at ±90. From 89 with delta 3 it goes 90, then wraps to -90 and
                ' steps to -89, ending at -88.
                While i <> delta
                    'ChartArea.Inclination property is limited to [-90;90] degrees range
                    If delta > 0 Then
                        If inclination >= 90 Then
                            inclination = -90
                        End If
                        inclination += 1
                    Else
                        If inclination <= -90 Then
                            inclination = 90

                        End If
                        inclination -= 1
                    End If
                    i += IIf(delta > 0, 1, -1)
                End While
                chart1.ChartAreas(0).Area3DStyle.Inclination = inclination

                ' Invalidate followed by Update repaints immediately, so the chart follows the
                ' mouse during the drag.
                chart1.Invalidate()
                chart1.Update()
            End If
        Else
            ' With 3D off this resets the form's cursor, not chart1's.
            Cursor = Cursors.Default
        End If

    End Sub

    Private Sub chart1_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles chart1.MouseUp
        If chart1.ChartAreas("Default").Area3DStyle.Enable3D Then 'restores cursor, resets points
            chart1.Cursor = Cursors.Hand
            ' Clearing the start point ends the drag, so later moves stop rotating.
            mouseDownPoint = Point.Empty
        End If

    End Sub

    Private Sub LineGraphToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LineGraphToolStripMenuItem.Click
        ' Switches only the series that already exist. New series read the checked state in
        ' AddSeries.
        For Each tmp As DataVisualization.Charting.Series In chart1.Series
            tmp.ChartType = DataVisualization.Charting.SeriesChartType.Line
        Next

        LineGraphToolStripMenuItem.Checked = True
        ColumnGraphToolStripMenuItem.Checked = False

    End Sub

    Private Sub ColumnGraphToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ColumnGraphToolStripMenuItem.Click
        For Each tmp As DataVisualization.Charting.Series In chart1.Series
            tmp.ChartType = DataVisualization.Charting.SeriesChartType.Column
            ' The cylinder drawing style is set only here, so column series created by AddSeries
            ' do not get it.
            tmp("DrawingStyle") = "Cylinder"
        Next

        LineGraphToolStripMenuItem.Checked = False
        ColumnGraphToolStripMenuItem.Checked = True

    End Sub

    Private Sub Enable3DToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Enable3DToolStripMenuItem.Click
        Enable3DToolStripMenuItem.Checked = Not Enable3DToolStripMenuItem.Checked
        ' The mouse handlers check this flag, so turning 3D off also disables drag rotation.
        chart1.ChartAreas("Default").Area3DStyle.Enable3D = Enable3DToolStripMenuItem.Checked

    End Sub
End Class
