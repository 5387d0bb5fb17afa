' Stand-in for DevExpress.XtraEditors.Controls (DevExpress editor buttons, editor enums and editor event args),
' with only the members Melderex uses.
Imports System.Collections.ObjectModel
Imports DevExpress.Utils

Namespace DevExpress.XtraEditors.Controls

    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
        Flat
        HotFlat
        UltraFlat
        Style3D
        Office2003
    End Enum

    Public Enum ButtonPredefines
        Glyph
        Ellipsis
        Combo
        Close
        Delete
        Plus
        Minus
        OK
        Search
        Clear
    End Enum

    Public Enum PictureSizeMode
        Clip
        Stretch
        Zoom
        Squeeze
        StretchHorizontal
        StretchVertical
    End Enum

    Public Enum PictureStoreMode
        [Default]
        [Object]
        ByteArray
        Image
    End Enum

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
        HideTextEditor
    End Enum

    ''' <summary>A button of a ButtonEdit-like editor. Changed is raised when a shown property changes.</summary>
    Public Class EditorButton
        Private _caption As String = "", _enabled As Boolean = True, _visible As Boolean = True
        Private _image As Image, _kind As ButtonPredefines, _toolTip As String = ""
        Private _imageLocation As ImageLocation = ImageLocation.MiddleCenter, _width As Integer = -1
        Public Property Tag As Object
        ''' <summary>
        ''' ButtonEdit in this stub places every button on the right and never reads a button's
        ''' IsLeft, Shortcut, SuperTip or Appearance; the DevExpress editor uses IsLeft to put a
        ''' button on the left, and also uses the other three.
        ''' </summary>
        Public Property IsLeft As Boolean
        Public Property Shortcut As KeyShortcut
        Public Property SuperTip As SuperToolTip
        Public Property EnableImageTransparency As Boolean
        Public ReadOnly Property Appearance As New SerializableAppearanceObject
        Friend Event Changed As EventHandler

        Public Sub New()
        End Sub

        Public Sub New(kind As ButtonPredefines)
            _kind = kind
        End Sub

        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean,
                       imageLocation As ImageLocation, image As Image, shortcut As KeyShortcut, appearance As AppearanceObject,
                       toolTip As String, tag As Object, superTip As SuperToolTip, enableImageTransparency As Boolean)
            _kind = kind : _caption = If(caption, "") : _width = width : _enabled = enabled : _visible = visible : Me.IsLeft = isLeft
            _imageLocation = imageLocation : _image = image : Me.Shortcut = shortcut : Me.Appearance.Assign(appearance)
            _toolTip = If(toolTip, "") : Me.Tag = tag : Me.SuperTip = superTip : Me.EnableImageTransparency = enableImageTransparency
        End Sub

        Private Sub SetField(Of T)(ByRef field As T, value As T)
            field = value
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                SetField(_caption, value)
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                SetField(_enabled, value)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                SetField(_visible, value)
            End Set
        End Property

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                SetField(_image, value)
            End Set
        End Property

        Public Property ImageLocation As ImageLocation
            Get
                Return _imageLocation
            End Get
            Set(value As ImageLocation)
                SetField(_imageLocation, value)
            End Set
        End Property

        Public Property Kind As ButtonPredefines
            Get
                Return _kind
            End Get
            Set(value As ButtonPredefines)
                SetField(_kind, value)
            End Set
        End Property

        Public Property ToolTip As String
            Get
                Return _toolTip
            End Get
            Set(value As String)
                SetField(_toolTip, value)
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                SetField(_width, value)
            End Set
        End Property
    End Class

    ''' <summary>The buttons of an editor; Changed is raised when a button is added, removed or changed.</summary>
    Public Class EditorButtonCollection
        Inherits Collection(Of EditorButton)
        Friend Event Changed As EventHandler

        Public Sub AddRange(buttons As EditorButton())
            For Each b In buttons
                Add(b)
            Next
        End Sub

        Private Sub OnButtonChanged(sender As Object, e As EventArgs)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As EditorButton)
            MyBase.InsertItem(index, item)
            AddHandler item.Changed, AddressOf OnButtonChanged
            OnButtonChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As EditorButton)
            RemoveHandler Me(index).Changed, AddressOf OnButtonChanged
            MyBase.SetItem(index, item)
            AddHandler item.Changed, AddressOf OnButtonChanged
            OnButtonChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            RemoveHandler Me(index).Changed, AddressOf OnButtonChanged
            MyBase.RemoveItem(index)
            OnButtonChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            For Each b In Me
                RemoveHandler b.Changed, AddressOf OnButtonChanged
            Next
            MyBase.ClearItems()
            OnButtonChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>The items of a combo box editor; Changed is raised on every change.</summary>
    Public Class ComboBoxItemCollection
        Inherits DevExpress.Utils.ChangeNotifyingCollection(Of Object)
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As EditorButton
        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub
    End Class

    Public Delegate Sub ButtonPressedEventHandler(sender As Object, e As ButtonPressedEventArgs)

    Public Class OpenLinkEventArgs
        Inherits EventArgs
        Public Property EditValue As Object
        Public Property Handled As Boolean
        Public Sub New(editValue As Object)
            Me.EditValue = editValue
        End Sub
    End Class

    Public Delegate Sub OpenLinkEventHandler(sender As Object, e As OpenLinkEventArgs)

    ''' <summary>Raised before an edited value is accepted; set Valid False (and ErrorText) to reject it.</summary>
    Public Class BaseContainerValidateEditorEventArgs
        Inherits EventArgs
        Public Property Value As Object
        Public Property Valid As Boolean = True
        Public Property ErrorText As String = ""
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
    End Class

    Public Delegate Sub BaseContainerValidateEditorEventHandler(sender As Object, e As BaseContainerValidateEditorEventArgs)

End Namespace
