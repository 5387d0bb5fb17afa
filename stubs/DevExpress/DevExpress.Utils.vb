' Stand-in for DevExpress.Utils (DevExpress WinForms utilities: appearances, formats, image collections,
' tool tips/toasts), written on plain Windows Forms with only the members Melderex uses.
Imports System.ComponentModel

Namespace DevExpress.Utils

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum VertAlignment
        [Default]
        Top
        Center
        Bottom
    End Enum

    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum

    Public Enum ToolTipType
        [Default]
        Standard
        SuperTip
    End Enum

    Public Enum ToolTipIconType
        None
        Application
        Asterisk
        [Error]
        Exclamation
        Hand
        Information
        Question
        Warning
    End Enum

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property VAlignment As VertAlignment

        ''' <summary>The matching GDI+ string alignment (Near when Default).</summary>
        Friend Function HorzStringAlignment() As StringAlignment
            Select Case HAlignment
                Case HorzAlignment.Center : Return StringAlignment.Center
                Case HorzAlignment.Far : Return StringAlignment.Far
                Case Else : Return StringAlignment.Near
            End Select
        End Function
    End Class

    ''' <summary>Colours, font and text layout of a part of a control. Changed is raised when a colour or font is set.</summary>
    Partial Public Class AppearanceObject
        Private _font As Font, _backColor As Color = Color.Empty, _foreColor As Color = Color.Empty
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
        Public Event Changed As EventHandler

        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(value As Font)
                _font = value : OnChanged()
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(value As Color)
                _backColor = value : OnChanged()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(value As Color)
                _foreColor = value : OnChanged()
            End Set
        End Property

        ''' <summary>Copies colours, font, text layout and options from another appearance.</summary>
        Public Sub Assign(source As AppearanceObject)
            If source Is Nothing Then Return
            _font = source.Font : _backColor = source.BackColor : _foreColor = source.ForeColor
            Options.UseFont = source.Options.UseFont
            Options.UseBackColor = source.Options.UseBackColor
            Options.UseForeColor = source.Options.UseForeColor
            Options.UseTextOptions = source.Options.UseTextOptions
            TextOptions.HAlignment = source.TextOptions.HAlignment
            TextOptions.VAlignment = source.TextOptions.VAlignment
            OnChanged()
        End Sub

        Protected Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    ''' <summary>How a value is turned into display text.</summary>
    Partial Public Class FormatInfo
        Public Property FormatType As FormatType
        Public Property FormatString As String = ""

        ''' <summary>The value formatted with FormatString (when a format type is set), else its plain text.</summary>
        Public Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            ' Only a bare specifier such as n2 works here. A composite string such as {0:n2},
            ' which DevExpress FormatInfo also accepts, becomes {0:{0:n2}} below, throws
            ' FormatException and falls back to value.ToString().
            If FormatType <> FormatType.None AndAlso Not String.IsNullOrEmpty(FormatString) AndAlso TypeOf value Is IFormattable Then
                Try
                    Return String.Format("{0:" & FormatString & "}", value)
                Catch ex As FormatException
                End Try
            End If
            Return value.ToString()
        End Function
    End Class

    Public Class KeyShortcut
        Public ReadOnly Property Key As Keys
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
    End Class

    Public Structure PointFloat
        Public Property X As Single
        Public Property Y As Single
        Public Sub New(x As Single, y As Single)
            Me.X = x : Me.Y = y
        End Sub
    End Structure

    ''' <summary>Images stored in a form's resources for an ImageCollection.</summary>
    <Serializable>
    Public Class ImageCollectionStreamer
        Public Property Images As New List(Of Image)
    End Class

    ''' <summary>The images of an ImageCollection; reading past the end gives Nothing, naming an absent image does nothing.</summary>
    Public Class ImageCollectionImages
        Implements IEnumerable(Of Image)
        Private ReadOnly _list As New List(Of Image)
        Private ReadOnly _keys As New Dictionary(Of Integer, String)

        Default Public ReadOnly Property Item(index As Integer) As Image
            Get
                If index < 0 OrElse index >= _list.Count Then Return Nothing
                Return _list(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Public Sub Add(image As Image)
            _list.Add(image)
        End Sub

        Public Sub Clear()
            _list.Clear()
        End Sub

        Public Sub SetKeyName(index As Integer, name As String)
            _keys(index) = name
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of Image) Implements IEnumerable(Of Image).GetEnumerator
            Return _list.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    Partial Public Class ImageCollection
        Inherits Component
        Implements ISupportInitialize
        Private _stream As Object

        Public ReadOnly Property Images As New ImageCollectionImages
        Public Property ImageSize As New Size(16, 16)

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        ''' <summary>Takes the images from an ImageCollectionStreamer; anything else (or Nothing) leaves the collection as it is.</summary>
        Public Property ImageStream As Object
            Get
                Return _stream
            End Get
            Set(value As Object)
                _stream = value
                Dim s = TryCast(value, ImageCollectionStreamer)
                If s IsNot Nothing Then
                    Images.Clear()
                    For Each img In s.Images
                        Images.Add(img)
                    Next
                End If
            End Set
        End Property

        Public Sub AddImage(image As Image)
            Images.Add(image)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ToolTipItem
        Public Property Text As String = ""
    End Class

    Public Class ToolTipItemCollection
        Inherits List(Of Object)
        Public Overloads Sub Add(item As ToolTipItem)
            MyBase.Add(item)
        End Sub
        Public Sub AddTitle(title As String)
            MyBase.Add(title)
        End Sub
        Public Sub AddSeparator()
            MyBase.Add(Nothing)
        End Sub
    End Class

    Public Class SuperToolTip
        Public ReadOnly Property Items As New ToolTipItemCollection

        ''' <summary>The tip's text, one line per title or item.</summary>
        Friend Function ToText() As String
            Return String.Join(vbCrLf, Items.Select(Function(i) If(TypeOf i Is ToolTipItem, CType(i, ToolTipItem).Text, If(i Is Nothing, "", i.ToString()))))
        End Function
    End Class

    Public Class ToolTipControllerShowEventArgs
        Inherits EventArgs
        Public Property ToolTip As String = ""
        Public Property Title As String = ""
        Public Property ShowBeak As Boolean
        Public Property ToolTipType As ToolTipType
    End Class

    ''' <summary>Hover tips for controls, and ShowHint toasts: a small borderless window at a screen point that closes itself after AutoPopDelay.</summary>
    Public Class ToolTipController
        Inherits Component
        Private _tipWindow As ToolTip

        ''' <summary>
        ''' Hover tips use neither appearance, and ShowHint reads only Appearance.Font, so colours
        ''' and the title appearance set here change nothing, unlike DevExpress.
        ''' </summary>
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceTitle As New AppearanceObject
        ''' <summary>
        ''' AllowHtmlText, Rounded and CloseOnClick are stored and never read, unlike DevExpress.
        ''' Tags in the text show literally, and a ShowHint window closes on click whatever
        ''' CloseOnClick says.
        ''' </summary>
        Public Property AllowHtmlText As Boolean
        Public Property AutoPopDelay As Integer = 5000
        Public Property CloseOnClick As DefaultBoolean = DefaultBoolean.Default
        Public Property ImageIndex As Integer = -1
        Public Property ImageList As ImageCollection
        Public Property Rounded As Boolean
        Public Property ToolTipType As ToolTipType

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Function CreateShowArgs() As ToolTipControllerShowEventArgs
            Return New ToolTipControllerShowEventArgs With {.ToolTipType = ToolTipType}
        End Function

        Private ReadOnly Property Tips As ToolTip
            Get
                If _tipWindow Is Nothing Then _tipWindow = New ToolTip()
                Return _tipWindow
            End Get
        End Property

        Public Sub SetToolTip(control As Control, text As String)
            Tips.SetToolTip(control, text)
        End Sub

        ''' <summary>
        ''' Unlike DevExpress, where the title belongs to the given control, the control is ignored
        ''' here. The one WinForms ToolTip has a single ToolTipTitle, so the last title set shows on
        ''' every control's tip.
        ''' </summary>
        Public Sub SetTitle(control As Control, title As String)
            Tips.ToolTipTitle = title
        End Sub

        ''' <summary>
        ''' This icon is also shared by all controls rather than set per control as in DevExpress.
        ''' WinForms ToolTipIcon has only Info, Warning and Error, so Question, Asterisk,
        ''' Information and Application all show the Info icon.
        ''' </summary>
        Public Sub SetToolTipIconType(control As Control, iconType As ToolTipIconType)
            Select Case iconType
                Case ToolTipIconType.Error, ToolTipIconType.Hand : Tips.ToolTipIcon = ToolTipIcon.Error
                Case ToolTipIconType.Warning, ToolTipIconType.Exclamation : Tips.ToolTipIcon = ToolTipIcon.Warning
                Case ToolTipIconType.None : Tips.ToolTipIcon = ToolTipIcon.None
                Case Else : Tips.ToolTipIcon = ToolTipIcon.Info
            End Select
        End Sub

        ''' <summary>
        ''' Unlike a DevExpress super tip, the items are flattened into plain text lines with no
        ''' bold titles, and each separator, stored as Nothing, becomes an empty line.
        ''' </summary>
        Public Sub SetSuperTip(control As Control, superTip As SuperToolTip)
            Tips.SetToolTip(control, If(superTip Is Nothing, "", superTip.ToText()))
        End Sub

        ''' <summary>Shows the message at a screen point with the icon ImageList(ImageIndex); it closes after AutoPopDelay ms (or on click) and frees itself.</summary>
        Public Sub ShowHint(text As String, location As Point)
            Dim icon As Image = Nothing
            If ImageList IsNot Nothing Then icon = ImageList.Images(ImageIndex)
            Dim hint As New HintWindow(text, If(Appearance.Font, SystemFonts.DefaultFont), icon)
            ' As on its real host, the whole hint stays inside the working area of the screen the point is on.
            Dim area As Rectangle = Screen.GetWorkingArea(location)
            Dim size As Size = hint.GetPreferredSize(Size.Empty)
            hint.Location = New Point(Math.Max(area.Left, Math.Min(location.X, area.Right - size.Width)), Math.Max(area.Top, Math.Min(location.Y, area.Bottom - size.Height)))
            hint.Show()
            Dim closer As New Timer With {.Interval = Math.Max(1, AutoPopDelay)}
            AddHandler closer.Tick, Sub()
                                        closer.Dispose()
                                        hint.Close()
                                    End Sub
            AddHandler hint.FormClosed, Sub()
                                            closer.Dispose()
                                            hint.Dispose()
                                        End Sub
            closer.Start()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _tipWindow IsNot Nothing Then _tipWindow.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>The borderless, non-activating window of a hint.</summary>
        Private Class HintWindow
            Inherits Form

            Public Sub New(text As String, font As Font, icon As Image)
                FormBorderStyle = FormBorderStyle.None
                ShowInTaskbar = False
                StartPosition = FormStartPosition.Manual
                TopMost = True
                BackColor = SystemColors.Info
                ForeColor = SystemColors.InfoText
                AutoSize = True
                AutoSizeMode = AutoSizeMode.GrowAndShrink
                Padding = New Padding(6)
                Me.Text = text
                Dim row As New FlowLayoutPanel With {.AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .WrapContents = False, .Dock = DockStyle.Fill}
                If icon IsNot Nothing Then row.Controls.Add(New PictureBox With {.Image = icon, .SizeMode = PictureBoxSizeMode.AutoSize})
                Dim label As New Label With {.Text = text, .Font = font, .AutoSize = True, .Anchor = AnchorStyles.Left, .MaximumSize = New Size(600, 0)}
                row.Controls.Add(label)
                Controls.Add(row)
                AddHandler label.Click, Sub() Close()
                AddHandler row.Click, Sub() Close()
            End Sub

            Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
                Get
                    Return True
                End Get
            End Property
        End Class
    End Class

    ''' <summary>Not a DevExpress type: the one base of the stand-ins' collections whose owner rebuilds
    ''' itself on Changed, raised on every change.</summary>
    Public Class ChangeNotifyingCollection(Of T)
        Inherits System.Collections.ObjectModel.Collection(Of T)
        Friend Event Changed As EventHandler

        Public Sub AddRange(items As T())
            For Each i In items
                Add(i)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As T)
            MyBase.SetItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace
