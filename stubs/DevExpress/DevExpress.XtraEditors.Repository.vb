' Stand-in for DevExpress.XtraEditors.Repository (DevExpress editor settings objects, "repository items"),
' with only the members Melderex uses. An item is also an editor's Properties object.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>
    ''' Settings of an editor. Changed is raised when a setting changes; CreateEditor makes a WinForms editing control
    ''' for the item (it implements IEditValueControl, so owners read and write EditValue).
    ''' </summary>
    Partial Public Class RepositoryItem
        Implements ISupportInitialize
        Private _readOnly As Boolean, _borderStyle As BorderStyles
        Public Property Name As String = ""
        Public ReadOnly Property Appearance As New AppearanceObject
        ''' <summary>
        ''' None of the editors in this stub read AppearanceFocused, so a focused editor keeps
        ''' Appearance; DevExpress editors switch to AppearanceFocused while focused.
        ''' </summary>
        Public ReadOnly Property AppearanceFocused As New AppearanceObject
        Friend Event Changed As EventHandler

        Public Sub New()
            AddHandler Appearance.Changed, AddressOf OnAppearanceChanged
        End Sub

        Private Sub OnAppearanceChanged(sender As Object, e As EventArgs)
            OnChanged()
        End Sub

        Protected Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Sub SetField(Of T)(ByRef field As T, value As T)
            field = value
            OnChanged()
        End Sub

        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                SetField(_readOnly, value)
            End Set
        End Property

        Public Property BorderStyle As BorderStyles
            Get
                Return _borderStyle
            End Get
            Set(value As BorderStyles)
                SetField(_borderStyle, value)
            End Set
        End Property

        ''' <summary>A new editing control using this item as its Properties.</summary>
        Friend Overridable Function CreateEditor() As Control
            Return New TextEdit(New RepositoryItemTextEdit)
        End Function

        ''' <summary>
        ''' BeginInit does nothing here, so each setter still raises Changed during initialisation
        ''' and EndInit raises it once more; in DevExpress, BeginInit holds back change
        ''' notifications until EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            OnChanged()
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Private _passwordChar As Char

        Public Property PasswordChar As Char
            Get
                Return _passwordChar
            End Get
            Set(value As Char)
                SetField(_passwordChar, value)
            End Set
        End Property

        Friend Overrides Function CreateEditor() As Control
            Return New TextEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit

        Friend Overrides Function CreateEditor() As Control
            Return New MemoEdit(Me)
        End Function
    End Class

    ''' <summary>A memo edited in a multi-line text box.</summary>
    Public Class RepositoryItemMemoExEdit
        Inherits RepositoryItemMemoEdit
        Public Property AutoHeight As Boolean = True
        Public Property ShowIcon As Boolean = True
        Public Property AcceptsTab As Boolean
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Private _textEditStyle As TextEditStyles
        Public ReadOnly Property Buttons As New EditorButtonCollection
        Public Event ButtonClick As ButtonPressedEventHandler

        Public Sub New()
            AddHandler Buttons.Changed, Sub() OnChanged()
        End Sub

        Public Property TextEditStyle As TextEditStyles
            Get
                Return _textEditStyle
            End Get
            Set(value As TextEditStyles)
                SetField(_textEditStyle, value)
            End Set
        End Property

        Friend Sub RaiseButtonClick(sender As Object, e As ButtonPressedEventArgs)
            RaiseEvent ButtonClick(sender, e)
        End Sub

        Friend Overrides Function CreateEditor() As Control
            Return New ButtonEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property Items As New ComboBoxItemCollection

        Public Sub New()
            AddHandler Items.Changed, Sub() OnChanged()
        End Sub

        Friend Overrides Function CreateEditor() As Control
            Return New ComboBoxEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemButtonEdit
        Private _dataSource As Object, _displayMember As String = "", _valueMember As String = "", _nullText As String = ""

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                SetField(_dataSource, value)
            End Set
        End Property

        Public Property DisplayMember As String
            Get
                Return _displayMember
            End Get
            Set(value As String)
                SetField(_displayMember, value)
            End Set
        End Property

        Public Property ValueMember As String
            Get
                Return _valueMember
            End Get
            Set(value As String)
                SetField(_valueMember, value)
            End Set
        End Property

        Public Property NullText As String
            Get
                Return _nullText
            End Get
            Set(value As String)
                SetField(_nullText, value)
            End Set
        End Property

        ''' <summary>The display text of the row whose ValueMember equals value ("" when none).</summary>
        Friend Function GetDisplayText(value As Object) As String
            Dim table = TryCast(DataSource, DataTable)
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If table Is Nothing OrElse Not table.Columns.Contains(ValueMember) OrElse Not table.Columns.Contains(DisplayMember) Then Return value.ToString()
            For Each r As DataRow In table.Rows
                If Object.Equals(r(ValueMember), value) OrElse r(ValueMember).ToString() = value.ToString() Then Return r(DisplayMember).ToString()
            Next
            Return ""
        End Function

        Friend Overrides Function CreateEditor() As Control
            Return New LookUpEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemButtonEdit
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property VistaTimeProperties As New RepositoryItemTimeEdit

        Friend Overrides Function CreateEditor() As Control
            Return New DateEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit
        Private _isFloatValue As Boolean = True

        Public Property IsFloatValue As Boolean
            Get
                Return _isFloatValue
            End Get
            Set(value As Boolean)
                SetField(_isFloatValue, value)
            End Set
        End Property

        Friend Overrides Function CreateEditor() As Control
            Return New SpinEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Private _caption As String = ""

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                SetField(_caption, value)
            End Set
        End Property

        Friend Overrides Function CreateEditor() As Control
            Return New CheckEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem
        Private _sizeMode As PictureSizeMode, _showMenu As Boolean = True, _allowFocused As Boolean = True
        Private _contextMenuStrip As ContextMenuStrip
        Public Property PictureStoreMode As PictureStoreMode

        Public Property SizeMode As PictureSizeMode
            Get
                Return _sizeMode
            End Get
            Set(value As PictureSizeMode)
                SetField(_sizeMode, value)
            End Set
        End Property

        Public Property ShowMenu As Boolean
            Get
                Return _showMenu
            End Get
            Set(value As Boolean)
                SetField(_showMenu, value)
            End Set
        End Property

        Public Property AllowFocused As Boolean
            Get
                Return _allowFocused
            End Get
            Set(value As Boolean)
                SetField(_allowFocused, value)
            End Set
        End Property

        Public Property ContextMenuStrip As ContextMenuStrip
            Get
                Return _contextMenuStrip
            End Get
            Set(value As ContextMenuStrip)
                SetField(_contextMenuStrip, value)
            End Set
        End Property

        Friend Overrides Function CreateEditor() As Control
            Return New PictureEdit(Me)
        End Function
    End Class

    ''' <summary>A value shown as a link; clicking it raises OpenLink.</summary>
    Public Class RepositoryItemHyperLinkEdit
        Inherits RepositoryItemButtonEdit
        Public Property SingleClick As Boolean
        Public Event OpenLink As OpenLinkEventHandler

        Friend Sub RaiseOpenLink(sender As Object, e As OpenLinkEventArgs)
            RaiseEvent OpenLink(sender, e)
        End Sub

        Friend Overrides Function CreateEditor() As Control
            Return New HyperLinkEdit(Me)
        End Function
    End Class

End Namespace
