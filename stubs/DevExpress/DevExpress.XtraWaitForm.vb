' Stand-in for DevExpress.XtraWaitForm (DevExpress wait form and its animated progress panel).
Imports DevExpress.Utils

Namespace DevExpress.XtraWaitForm

    ''' <summary>A small borderless form shown while work goes on (by SplashScreenManager.ShowWaitForm).</summary>
    Public Class WaitForm
        Inherits XtraEditors.XtraForm

        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            ShowInTaskbar = False
            ControlBox = False
        End Sub

        Public Overridable Sub SetCaption(caption As String)
        End Sub

        Public Overridable Sub SetDescription(description As String)
        End Sub

        Public Overridable Sub ProcessCommand(cmd As [Enum], arg As Object)
        End Sub
    End Class

    ''' <summary>A turning "busy" mark with a caption and a description beside it.</summary>
    Public Class ProgressPanel
        Inherits Control
        Private ReadOnly _timer As New Timer With {.Interval = 100}
        Private _step As Integer, _caption As String = "Please Wait", _description As String = "Loading ..."
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceCaption As New AppearanceObject
        Public ReadOnly Property AppearanceDescription As New AppearanceObject
        ''' <summary>
        ''' AutoHeight is stored but never read in this stub; in DevExpress it makes the panel fit
        ''' its height to its content.
        ''' </summary>
        Public Property AutoHeight As Boolean
        Public Property ImageHorzOffset As Integer = 20

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            AddHandler Appearance.Changed, Sub()
                                               If Appearance.Options.UseBackColor Then BackColor = Appearance.BackColor
                                               Invalidate()
                                           End Sub
            AddHandler AppearanceCaption.Changed, Sub() Invalidate()
            AddHandler AppearanceDescription.Changed, Sub() Invalidate()
            AddHandler _timer.Tick, Sub()
                                        _step = (_step + 1) Mod 12
                                        Invalidate()
                                    End Sub
            _timer.Start()
        End Sub

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value : Invalidate()
            End Set
        End Property

        Public Property Description As String
            Get
                Return _description
            End Get
            Set(value As String)
                _description = value : Invalidate()
            End Set
        End Property

        Private Function FontOf(a As AppearanceObject) As Font
            Return If(a.Options.UseFont AndAlso a.Font IsNot Nothing, a.Font, Font)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim size = Math.Min(32, Height - 4)
            Dim cx = ImageHorzOffset + size / 2.0F, cy = Height / 2.0F
            For i = 0 To 11
                Dim a = (i * 30) * Math.PI / 180
                Dim shade = 220 - ((i - _step + 12) Mod 12) * 15
                Using p As New Pen(Color.FromArgb(shade, shade, shade), Math.Max(2, size \ 10))
                    g.DrawLine(p, CSng(cx + Math.Cos(a) * size / 4), CSng(cy + Math.Sin(a) * size / 4), CSng(cx + Math.Cos(a) * size / 2), CSng(cy + Math.Sin(a) * size / 2))
                End Using
            Next
            Dim x = ImageHorzOffset + size + 12
            Dim capFont = FontOf(AppearanceCaption), descFont = FontOf(AppearanceDescription)
            Dim top = CInt((Height - capFont.Height - descFont.Height) / 2)
            ' Both lines are drawn in the control's ForeColor, so a ForeColor set on
            ' AppearanceCaption or AppearanceDescription is ignored here, unlike DevExpress, where
            ' it colours that line.
            TextRenderer.DrawText(g, _caption, capFont, New Point(x, top), ForeColor)
            TextRenderer.DrawText(g, _description, descFont, New Point(x, top + capFont.Height), ForeColor)
        End Sub

        Public Overrides Function GetPreferredSize(proposedSize As Size) As Size
            Dim capFont = FontOf(AppearanceCaption), descFont = FontOf(AppearanceDescription)
            Dim w = Math.Max(TextRenderer.MeasureText(_caption, capFont).Width, TextRenderer.MeasureText(_description, descFont).Width)
            Return New Size(ImageHorzOffset + 44 + w, Math.Max(36, capFont.Height + descFont.Height + 4))
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _timer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
