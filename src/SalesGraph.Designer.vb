<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SalesGraph
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea6 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend6 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series11 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series12 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.LineGraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColumnGraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Enable3DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpEndDate = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker()
        Me.Panel1 = New System.Windows.Forms.Panel()
        CType(Me.chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'chart1
        '
        Me.chart1.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.chart1.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.TopBottom
        Me.chart1.BorderlineColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.chart1.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        Me.chart1.BorderlineWidth = 2
        Me.chart1.BorderSkin.SkinStyle = System.Windows.Forms.DataVisualization.Charting.BorderSkinStyle.Emboss
        ChartArea6.Area3DStyle.Inclination = 40
        ChartArea6.Area3DStyle.IsClustered = True
        ChartArea6.Area3DStyle.IsRightAngleAxes = False
        ChartArea6.Area3DStyle.LightStyle = System.Windows.Forms.DataVisualization.Charting.LightStyle.Realistic
        ChartArea6.Area3DStyle.Perspective = 9
        ChartArea6.Area3DStyle.Rotation = 25
        ChartArea6.Area3DStyle.WallWidth = 3
        ChartArea6.AxisX.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea6.AxisX.IsLabelAutoFit = False
        ChartArea6.AxisX.IsStartedFromZero = False
        ChartArea6.AxisX.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea6.AxisX.LabelStyle.Format = "MMM dd"
        ChartArea6.AxisX.LabelStyle.IsStaggered = True
        ChartArea6.AxisX.LineColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea6.AxisX.MajorGrid.Enabled = False
        ChartArea6.AxisX.MajorGrid.Interval = 0R
        ChartArea6.AxisX.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea6.AxisX.MajorTickMark.Interval = 0R
        ChartArea6.AxisY.IsLabelAutoFit = False
        ChartArea6.AxisY.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea6.AxisY.LabelStyle.Format = "###"
        ChartArea6.AxisY.LineColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea6.AxisY.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea6.AxisY2.IsLabelAutoFit = False
        ChartArea6.AxisY2.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea6.AxisY2.LabelStyle.ForeColor = System.Drawing.Color.Maroon
        ChartArea6.BackColor = System.Drawing.Color.OldLace
        ChartArea6.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.TopBottom
        ChartArea6.BackSecondaryColor = System.Drawing.Color.White
        ChartArea6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea6.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea6.Name = "Default"
        ChartArea6.ShadowColor = System.Drawing.Color.Transparent
        Me.chart1.ChartAreas.Add(ChartArea6)
        Me.chart1.ContextMenuStrip = Me.ContextMenuStrip1
        Legend6.Alignment = System.Drawing.StringAlignment.Center
        Legend6.BackColor = System.Drawing.Color.Transparent
        Legend6.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend6.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold)
        Legend6.IsTextAutoFit = False
        Legend6.Name = "Default"
        Me.chart1.Legends.Add(Legend6)
        Me.chart1.Location = New System.Drawing.Point(12, 58)
        Me.chart1.Name = "chart1"
        Series11.BorderColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        Series11.BorderWidth = 3
        Series11.ChartArea = "Default"
        Series11.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series11.Color = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(240, Byte), Integer))
        Series11.Legend = "Default"
        Series11.MarkerSize = 8
        Series11.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series11.Name = "Series1"
        Series11.ShadowColor = System.Drawing.Color.Black
        Series11.ShadowOffset = 2
        Series11.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series11.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Series12.BorderColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        Series12.BorderWidth = 3
        Series12.ChartArea = "Default"
        Series12.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series12.Color = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(10, Byte), Integer))
        Series12.Legend = "Default"
        Series12.MarkerSize = 9
        Series12.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond
        Series12.Name = "Series2"
        Series12.ShadowColor = System.Drawing.Color.Black
        Series12.ShadowOffset = 2
        Series12.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series12.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Me.chart1.Series.Add(Series11)
        Me.chart1.Series.Add(Series12)
        Me.chart1.Size = New System.Drawing.Size(650, 449)
        Me.chart1.TabIndex = 3
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LineGraphToolStripMenuItem, Me.ColumnGraphToolStripMenuItem, Me.Enable3DToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(153, 92)
        '
        'LineGraphToolStripMenuItem
        '
        Me.LineGraphToolStripMenuItem.Checked = True
        Me.LineGraphToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LineGraphToolStripMenuItem.Name = "LineGraphToolStripMenuItem"
        Me.LineGraphToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.LineGraphToolStripMenuItem.Text = "Line Graph"
        '
        'ColumnGraphToolStripMenuItem
        '
        Me.ColumnGraphToolStripMenuItem.Name = "ColumnGraphToolStripMenuItem"
        Me.ColumnGraphToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ColumnGraphToolStripMenuItem.Text = "Column Graph"
        '
        'Enable3DToolStripMenuItem
        '
        Me.Enable3DToolStripMenuItem.Name = "Enable3DToolStripMenuItem"
        Me.Enable3DToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.Enable3DToolStripMenuItem.Text = "Enable 3D"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(562, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Show"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(291, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "End Date"
        '
        'dtpEndDate
        '
        Me.dtpEndDate.Location = New System.Drawing.Point(349, 9)
        Me.dtpEndDate.Name = "dtpEndDate"
        Me.dtpEndDate.Size = New System.Drawing.Size(200, 20)
        Me.dtpEndDate.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Start Date"
        '
        'dtpStartDate
        '
        Me.dtpStartDate.Location = New System.Drawing.Point(68, 9)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(200, 20)
        Me.dtpStartDate.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.dtpStartDate)
        Me.Panel1.Controls.Add(Me.dtpEndDate)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(650, 40)
        Me.Panel1.TabIndex = 112
        '
        'SalesGraph
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(674, 519)
        Me.Controls.Add(Me.chart1)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.Name = "SalesGraph"
        Me.Text = "Sales Graph"
        CType(Me.chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents LineGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Enable3DToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
