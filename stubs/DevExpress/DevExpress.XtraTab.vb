' Stand-in for DevExpress.XtraTab (DevExpress tab control): a Windows Forms TabControl whose headers are drawn
' with each page's Appearance.Header, with only the members Melderex uses.
Imports System.ComponentModel
Imports DevExpress.Utils

Namespace DevExpress.XtraTab

    Public Enum TabHeaderLocation
        Top
        Bottom
        Left
        Right
    End Enum

    Public Enum TabOrientation
        [Default]
        Horizontal
        Vertical
    End Enum

    Public Class TabPageChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property PrevPage As XtraTabPage
        Public ReadOnly Property Page As XtraTabPage
        Public Sub New(prevPage As XtraTabPage, page As XtraTabPage)
            Me.PrevPage = prevPage : Me.Page = page
        End Sub
    End Class

    Public Delegate Sub TabPageChangedEventHandler(sender As Object, e As TabPageChangedEventArgs)

    Public Class PageAppearance
        Public ReadOnly Property Header As New AppearanceObject
        Public ReadOnly Property PageClient As New AppearanceObject
    End Class

    ''' <summary>A tab page; Appearance.Header colours its header text, Appearance.PageClient its background.</summary>
    Public Class XtraTabPage
        Inherits TabPage
        Public ReadOnly Property Appearance As New PageAppearance

        Public Sub New()
            UseVisualStyleBackColor = True
            AddHandler Appearance.Header.Changed, Sub()
                                                      If Parent IsNot Nothing Then Parent.Invalidate()
                                                  End Sub
            AddHandler Appearance.PageClient.Changed, Sub()
                                                          If Appearance.PageClient.Options.UseBackColor OrElse Not Appearance.PageClient.BackColor.IsEmpty Then
                                                              UseVisualStyleBackColor = False
                                                              BackColor = Appearance.PageClient.BackColor
                                                          End If
                                                      End Sub
        End Sub

        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                If Parent IsNot Nothing Then Parent.Invalidate()
            End Set
        End Property

        ''' <summary>Brings this page forward in its tab control.</summary>
        Public Shadows Sub Show()
            Dim tc = TryCast(Parent, TabControl)
            If tc IsNot Nothing Then tc.SelectedTab = Me
        End Sub
    End Class

    Public Class XtraTabPageCollection
        Private ReadOnly _owner As XtraTabControl

        Friend Sub New(owner As XtraTabControl)
            _owner = owner
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As XtraTabPage
            Get
                Return CType(_owner.BaseTabPages(index), XtraTabPage)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _owner.BaseTabPages.Count
            End Get
        End Property

        Public Sub Add(page As XtraTabPage)
            _owner.BaseTabPages.Add(page)
        End Sub

        Public Sub AddRange(pages As XtraTabPage())
            _owner.BaseTabPages.AddRange(pages)
        End Sub
    End Class

    ''' <summary>A tab control; SelectedPageChanged is raised when the selected page changes. Headers may sit on the left with horizontal text.</summary>
    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize
        Private _headerLocation As TabHeaderLocation, _prev As XtraTabPage
        ''' <summary>
        ''' HeaderOrientation is stored but never read in this stub, so header text is always drawn
        ''' horizontally; in DevExpress it sets whether header text runs horizontally or vertically.
        ''' </summary>
        Public Property HeaderOrientation As TabOrientation
        Public Shadows ReadOnly Property TabPages As XtraTabPageCollection
        Public Event SelectedPageChanged As TabPageChangedEventHandler

        Public Sub New()
            TabPages = New XtraTabPageCollection(Me)
            DrawMode = TabDrawMode.OwnerDrawFixed
        End Sub

        Friend ReadOnly Property BaseTabPages As TabPageCollection
            Get
                Return MyBase.TabPages
            End Get
        End Property

        Public Property HeaderLocation As TabHeaderLocation
            Get
                Return _headerLocation
            End Get
            Set(value As TabHeaderLocation)
                _headerLocation = value
                Select Case value
                    Case TabHeaderLocation.Left, TabHeaderLocation.Right
                        Alignment = If(value = TabHeaderLocation.Left, TabAlignment.Left, TabAlignment.Right)
                        SizeMode = TabSizeMode.Fixed
                        ' Side headers get one fixed size in this stub, so long captions are cut
                        ' with an ellipsis; DevExpress sizes headers to fit their text.
                        ItemSize = New Size(28, 150) ' along the edge: 28 high, 150 wide
                    Case TabHeaderLocation.Bottom : Alignment = TabAlignment.Bottom
                    Case Else : Alignment = TabAlignment.Top
                End Select
            End Set
        End Property

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                SelectedTab = value
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            Dim prev = _prev
            _prev = SelectedTabPage
            RaiseEvent SelectedPageChanged(Me, New TabPageChangedEventArgs(prev, _prev))
        End Sub

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            MyBase.OnDrawItem(e)
            If e.Index < 0 OrElse e.Index >= BaseTabPages.Count Then Return
            Dim page = BaseTabPages(e.Index)
            Dim xp = TryCast(page, XtraTabPage)
            Dim color = SystemColors.ControlText
            Dim font = Me.Font
            If xp IsNot Nothing Then
                If Not xp.Appearance.Header.ForeColor.IsEmpty Then color = xp.Appearance.Header.ForeColor
                If xp.Appearance.Header.Options.UseFont AndAlso xp.Appearance.Header.Font IsNot Nothing Then font = xp.Appearance.Header.Font
            End If
            Using back As New SolidBrush(If(e.Index = SelectedIndex, SystemColors.Window, SystemColors.Control))
                e.Graphics.FillRectangle(back, e.Bounds)
            End Using
            TextRenderer.DrawText(e.Graphics, page.Text, font, e.Bounds, color, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        End Sub

        ''' <summary>
        ''' BeginInit and EndInit do nothing in this stub; in DevExpress they put off layout updates
        ''' until initialization ends.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
