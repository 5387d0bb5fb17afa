' Stand-in for DevExpress.XtraEditors (DevExpress WinForms editors, forms and containers): each editor is the
' matching Windows Forms control with its Properties object (a RepositoryItem), holding only what Melderex uses.
Imports System.ComponentModel
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    Public Enum ImageLocation
        [Default]
        TopCenter
        TopLeft
        TopRight
        MiddleCenter
        MiddleLeft
        MiddleRight
        BottomCenter
        BottomLeft
        BottomRight
    End Enum

    ''' <summary>An editing control whose value is EditValue (what grids and vertical grids read and write).</summary>
    Friend Interface IEditValueControl
        Property EditValue As Object
        Event EditValueChanged As EventHandler
    End Interface

    ''' <summary>Helpers shared by the editors.</summary>
    Friend Module EditorHelper
        ''' <summary>Applies an appearance's font and colours (those whose Use option is on) to a control.</summary>
        Friend Sub ApplyAppearance(ctl As Control, a As AppearanceObject)
            If a Is Nothing Then Return
            If a.Options.UseFont AndAlso a.Font IsNot Nothing Then ctl.Font = a.Font
            Try
                If a.Options.UseBackColor AndAlso Not a.BackColor.IsEmpty Then ctl.BackColor = a.BackColor
            Catch ex As ArgumentException ' a transparent colour on a control that cannot show one
            End Try
            If a.Options.UseForeColor AndAlso Not a.ForeColor.IsEmpty Then ctl.ForeColor = a.ForeColor
        End Sub

        Friend Function IsEmptyValue(value As Object) As Boolean
            Return value Is Nothing OrElse IsDBNull(value)
        End Function
    End Module

    ''' <summary>A form that keeps its designed layout, as on its real host: the designers' AutoScaleMode Font
    ''' (for a 6 x 13 font) is taken as None, since Mono's wider default font (7 x 14) would scale every control.</summary>
    Public Class XtraForm
        Inherits Form

        ''' <summary>
        ''' Any value given is stored as None, not only Font. Windows Forms keeps whatever value is
        ''' set.
        ''' </summary>
        Public Shadows Property AutoScaleMode As System.Windows.Forms.AutoScaleMode
            Get
                Return MyBase.AutoScaleMode
            End Get
            Set(value As System.Windows.Forms.AutoScaleMode)
                MyBase.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
            End Set
        End Property
    End Class

    Public NotInheritable Class XtraMessageBox
        Private Sub New()
        End Sub

        Public Shared Function Show(text As String) As DialogResult
            Return MessageBox.Show(text)
        End Function

        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function
    End Class

    ''' <summary>A button with an image beside its text and a hover tool tip.</summary>
    Public Class SimpleButton
        Inherits Button
        Private Shared ReadOnly Tips As New ToolTip()
        Private _toolTip As String = ""

        Public Sub New()
            TextImageRelation = TextImageRelation.ImageBeforeText
        End Sub

        Public Property ToolTip As String
            Get
                Return _toolTip
            End Get
            Set(value As String)
                _toolTip = If(value, "")
                Tips.SetToolTip(Me, _toolTip)
            End Set
        End Property

        ''' <summary>Index into an image list the program never sets; kept so it does not clear Image.</summary>
        Public Shadows Property ImageIndex As Integer = -1
    End Class

    Public Class LabelControl
        Inherits Label
        Public Sub New()
            AutoSize = True
        End Sub

        ''' <summary>Mono's font is wider than the one the designers measured: a growing label keeps to its designed
        ''' space, up to the next control beside it on the right, so the label is cut, not that control.</summary>
        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            If Not AutoSize OrElse Parent Is Nothing Then Return
            Dim room As Integer = Integer.MaxValue
            For Each beside As Control In Parent.Controls
                If beside IsNot Me AndAlso beside.Left > Left AndAlso beside.Top < Bottom AndAlso beside.Bottom > Top Then room = Math.Min(room, beside.Left - Left)
            Next
            If room = Integer.MaxValue Then Return
            MaximumSize = New Size(room, Height)
            AutoEllipsis = True
        End Sub
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A panel with a caption bar (Text) drawn with AppearanceCaption; children sit below the bar.</summary>
    Public Class GroupControl
        Inherits Panel
        Implements ISupportInitialize
        Public ReadOnly Property AppearanceCaption As New AppearanceObject
        ''' <summary>
        ''' OnPaint here never reads LookAndFeel, so the caption bar ignores the skin; the
        ''' DevExpress GroupControl paints with it.
        ''' </summary>
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw, True)
            AddHandler AppearanceCaption.Changed, Sub() UpdateCaption()
            UpdateCaption()
        End Sub

        Private ReadOnly Property CaptionFont As Font
            Get
                Return If(AppearanceCaption.Options.UseFont AndAlso AppearanceCaption.Font IsNot Nothing, AppearanceCaption.Font, Font)
            End Get
        End Property

        Private Sub UpdateCaption()
            Padding = New Padding(2, CaptionFont.Height + 6, 2, 2)
            Invalidate()
        End Sub

        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            UpdateCaption()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim bar As New Rectangle(0, 0, Width - 1, Padding.Top - 2)
            Dim back = If(AppearanceCaption.Options.UseBackColor AndAlso Not AppearanceCaption.BackColor.IsEmpty, AppearanceCaption.BackColor, SystemColors.ControlLight)
            Using b As New SolidBrush(back)
                e.Graphics.FillRectangle(b, bar)
            End Using
            e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1)
            ' The caption is always drawn in SystemColors.ControlText, even when AppearanceCaption
            ' has UseForeColor on; DevExpress uses that ForeColor.
            TextRenderer.DrawText(e.Graphics, Text, CaptionFont, New Rectangle(4, 0, Width - 8, bar.Height), SystemColors.ControlText, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A one-line text editor.</summary>
    Public Class TextEdit
        Inherits TextBox
        Implements IEditValueControl
        Private ReadOnly _properties As RepositoryItemTextEdit
        Public Event EditValueChanged As EventHandler Implements IEditValueControl.EditValueChanged

        Public Sub New()
            Me.New(New RepositoryItemTextEdit)
        End Sub

        Friend Sub New(properties As RepositoryItemTextEdit)
            _properties = properties
            AddHandler properties.Changed, AddressOf OnPropertiesChanged
            ApplyProperties()
        End Sub

        Public ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return _properties
            End Get
        End Property

        ''' <summary>
        ''' EditValue reads back as the text, so a number set here returns a string; a DevExpress
        ''' TextEdit returns the object that was set until the user edits it.
        ''' </summary>
        Public Property EditValue As Object Implements IEditValueControl.EditValue
            Get
                Return Text
            End Get
            Set(value As Object)
                Text = If(IsEmptyValue(value), "", value.ToString())
            End Set
        End Property

        Private Sub OnPropertiesChanged(sender As Object, e As EventArgs)
            ApplyProperties()
        End Sub

        Protected Overridable Sub ApplyProperties()
            [ReadOnly] = _properties.ReadOnly
            PasswordChar = _properties.PasswordChar
            BorderStyle = If(_properties.BorderStyle = BorderStyles.NoBorder, BorderStyle.None, BorderStyle.Fixed3D)
            ApplyAppearance(Me, _properties.Appearance)
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then RemoveHandler _properties.Changed, AddressOf OnPropertiesChanged
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A multi-line text editor.</summary>
    Public Class MemoEdit
        Inherits TextEdit

        Public Sub New()
            Me.New(New RepositoryItemMemoEdit)
        End Sub

        Friend Sub New(properties As RepositoryItemMemoEdit)
            MyBase.New(properties)
            Multiline = True
            AcceptsReturn = True
            ScrollBars = ScrollBars.Vertical
        End Sub

        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemMemoEdit)
            End Get
        End Property
    End Class

    ''' <summary>A text box with editor buttons; pressing a button raises ButtonClick with that button.</summary>
    Public Class ButtonEdit
        Inherits UserControl
        Implements IEditValueControl
        Private ReadOnly _properties As RepositoryItemButtonEdit
        Private ReadOnly _box As New TextBox With {.Dock = DockStyle.Fill, .BorderStyle = BorderStyle.None}
        Private ReadOnly _buttonPanel As New FlowLayoutPanel With {.Dock = DockStyle.Right, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .WrapContents = False, .Margin = Padding.Empty, .Padding = Padding.Empty}
        Private ReadOnly _tips As New ToolTip()
        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event EditValueChanged As EventHandler Implements IEditValueControl.EditValueChanged

        Public Sub New()
            Me.New(New RepositoryItemButtonEdit)
        End Sub

        Friend Sub New(properties As RepositoryItemButtonEdit)
            _properties = properties
            Controls.Add(_box)
            Controls.Add(_buttonPanel)
            AddHandler _box.TextChanged, Sub()
                                             OnTextChanged(EventArgs.Empty)
                                             RaiseEvent EditValueChanged(Me, EventArgs.Empty)
                                         End Sub
            AddHandler properties.Changed, AddressOf OnPropertiesChanged
            ApplyProperties()
        End Sub

        Public ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return _properties
            End Get
        End Property

        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return _box.Text
            End Get
            Set(value As String)
                _box.Text = value
            End Set
        End Property

        Public Property EditValue As Object Implements IEditValueControl.EditValue
            Get
                Return _box.Text
            End Get
            Set(value As Object)
                _box.Text = If(IsEmptyValue(value), "", value.ToString())
            End Set
        End Property

        Private Sub OnPropertiesChanged(sender As Object, e As EventArgs)
            ApplyProperties()
        End Sub

        Private Sub ApplyProperties()
            _box.ReadOnly = _properties.ReadOnly OrElse _properties.TextEditStyle <> TextEditStyles.Standard
            _box.Visible = _properties.TextEditStyle <> TextEditStyles.HideTextEditor
            _box.PasswordChar = _properties.PasswordChar
            BorderStyle = If(_properties.BorderStyle = BorderStyles.NoBorder, BorderStyle.None, BorderStyle.Fixed3D)
            ApplyAppearance(Me, _properties.Appearance)
            ApplyAppearance(_box, _properties.Appearance)
            _buttonPanel.SuspendLayout()
            For Each c As Control In _buttonPanel.Controls.Cast(Of Control).ToList()
                c.Dispose()
            Next
            For Each eb In _properties.Buttons
                If Not eb.Visible Then Continue For
                Dim b As New Button With {.Tag = eb, .Enabled = eb.Enabled, .Margin = New Padding(1), .Height = Math.Max(20, ClientSize.Height - 2)}
                If eb.Image IsNot Nothing Then
                    b.Image = eb.Image
                    b.TextImageRelation = TextImageRelation.ImageAboveText
                End If
                ' Only Combo and Ellipsis get a symbol here. The other kinds, such as Close,
                ' Delete, Plus, Search or Clear, show Caption, which is empty by default;
                ' DevExpress draws a predefined glyph for each of them.
                b.Text = If(eb.Kind = ButtonPredefines.Combo, "▼", If(eb.Kind = ButtonPredefines.Ellipsis, "...", eb.Caption))
                Dim textWidth = TextRenderer.MeasureText(b.Text, b.Font).Width
                b.Width = If(eb.Width > 0, eb.Width, Math.Max(24, Math.Max(textWidth, If(eb.Image Is Nothing, 0, eb.Image.Width)) + 12))
                _tips.SetToolTip(b, eb.ToolTip)
                AddHandler b.Click, AddressOf OnButtonPressed
                _buttonPanel.Controls.Add(b)
            Next
            _buttonPanel.ResumeLayout()
        End Sub

        Private Sub OnButtonPressed(sender As Object, e As EventArgs)
            Dim args As New ButtonPressedEventArgs(CType(CType(sender, Button).Tag, EditorButton))
            RaiseEvent ButtonClick(Me, args)
            _properties.RaiseButtonClick(Me, args)
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            For Each c As Control In _buttonPanel.Controls
                c.Height = Math.Max(20, ClientSize.Height - 2)
            Next
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                RemoveHandler _properties.Changed, AddressOf OnPropertiesChanged
                _tips.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A combo box whose list is Properties.Items; text can be typed unless TextEditStyle says otherwise.</summary>
    Public Class ComboBoxEdit
        Inherits ComboBox
        Implements IEditValueControl
        Private ReadOnly _properties As RepositoryItemComboBox
        Public Event EditValueChanged As EventHandler Implements IEditValueControl.EditValueChanged

        Public Sub New()
            Me.New(New RepositoryItemComboBox)
        End Sub

        Friend Sub New(properties As RepositoryItemComboBox)
            _properties = properties
            AddHandler properties.Changed, AddressOf OnPropertiesChanged
            ApplyProperties()
        End Sub

        Public ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return _properties
            End Get
        End Property

        ''' <summary>
        ''' EditValue is the text here; in DevExpress the EditValue of a ComboBoxEdit is the chosen
        ''' item object itself.
        ''' </summary>
        Public Property EditValue As Object Implements IEditValueControl.EditValue
            Get
                Return Text
            End Get
            Set(value As Object)
                Text = If(IsEmptyValue(value), "", value.ToString())
            End Set
        End Property

        Private Sub OnPropertiesChanged(sender As Object, e As EventArgs)
            ApplyProperties()
        End Sub

        Private Sub ApplyProperties()
            Dim current = Text
            Dim style = If(_properties.TextEditStyle = TextEditStyles.Standard AndAlso Not _properties.ReadOnly, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
            If DropDownStyle <> style Then DropDownStyle = style
            If Not Items.Cast(Of Object).SequenceEqual(_properties.Items) Then
                BeginUpdate()
                Items.Clear()
                For Each item In _properties.Items
                    If item IsNot Nothing Then Items.Add(item)
                Next
                EndUpdate()
                Text = current
            End If
            ApplyAppearance(Me, _properties.Appearance)
        End Sub

        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                If DropDownStyle = ComboBoxStyle.DropDownList Then
                    SelectedIndex = FindStringExact(If(value, ""))
                Else
                    MyBase.Text = value
                End If
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If DropDownStyle <> ComboBoxStyle.DropDownList Then RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        ' Mono raises no TextChanged when an item of a DropDownList is picked.
        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If DropDownStyle = ComboBoxStyle.DropDownList Then RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then RemoveHandler _properties.Changed, AddressOf OnPropertiesChanged
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>
    ''' A drop-down list of the rows of Properties.DataSource showing DisplayMember; EditValue is the chosen row's
    ''' ValueMember, Nothing (with NullText shown) when no row is chosen.
    ''' </summary>
    Public Class LookUpEdit
        Inherits ComboBox
        Implements IEditValueControl
        Private ReadOnly _properties As RepositoryItemLookUpEdit
        Private _boundTo As Object, _showingNull As Boolean
        Public Event EditValueChanged As EventHandler Implements IEditValueControl.EditValueChanged

        Public Sub New()
            Me.New(New RepositoryItemLookUpEdit)
        End Sub

        Friend Sub New(properties As RepositoryItemLookUpEdit)
            _properties = properties
            DropDownStyle = ComboBoxStyle.DropDown
            AddHandler properties.Changed, AddressOf OnPropertiesChanged
            ApplyProperties()
        End Sub

        Public ReadOnly Property Properties As RepositoryItemLookUpEdit
            Get
                Return _properties
            End Get
        End Property

        Public Property EditValue As Object Implements IEditValueControl.EditValue
            Get
                If SelectedIndex < 0 Then Return Nothing
                If String.IsNullOrEmpty(ValueMember) Then Return SelectedItem
                Return SelectedValue
            End Get
            Set(value As Object)
                If IsEmptyValue(value) Then
                    SelectedIndex = -1
                Else
                    Dim table = TryCast(DataSource, DataTable)
                    Dim index = -1
                    If table IsNot Nothing AndAlso table.Columns.Contains(ValueMember) Then
                        For i = 0 To table.Rows.Count - 1
                            If table.Rows(i)(ValueMember).ToString() = value.ToString() Then index = i : Exit For
                        Next
                    End If
                    If index >= Items.Count Then
                        ' Mono fills the list only when DataSource is set where a BindingContext is at hand, so an
                        ' editor bound before it was placed (e.g. on a hidden tab page) is bound again here.
                        DataSource = Nothing
                        DisplayMember = _properties.DisplayMember
                        ValueMember = _properties.ValueMember
                        DataSource = table
                    End If
                    SelectedIndex = index
                End If
                ShowNullText()
            End Set
        End Property

        Private Sub OnPropertiesChanged(sender As Object, e As EventArgs)
            ApplyProperties()
        End Sub

        Private Sub ApplyProperties()
            If Not Object.ReferenceEquals(_boundTo, _properties.DataSource) OrElse DisplayMember <> _properties.DisplayMember OrElse ValueMember <> _properties.ValueMember Then
                Dim table = TryCast(_properties.DataSource, DataTable)
                _boundTo = _properties.DataSource
                DataSource = Nothing
                If table IsNot Nothing AndAlso table.Columns.Contains(_properties.DisplayMember) Then DisplayMember = _properties.DisplayMember
                If table IsNot Nothing AndAlso table.Columns.Contains(_properties.ValueMember) Then ValueMember = _properties.ValueMember
                If table IsNot Nothing Then DataSource = table
                SelectedIndex = -1
            End If
            ApplyAppearance(Me, _properties.Appearance)
            ShowNullText()
        End Sub

        ''' <summary>Shows NullText (greyed) while no row is chosen.</summary>
        Private Sub ShowNullText()
            _showingNull = SelectedIndex < 0
            If _showingNull Then
                MyBase.Text = _properties.NullText
                ForeColor = SystemColors.GrayText
            Else
                ForeColor = SystemColors.WindowText
            End If
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            e.Handled = True ' values are chosen from the list only
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If SelectedIndex >= 0 OrElse Not _showingNull Then ShowNullText()
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then RemoveHandler _properties.Changed, AddressOf OnPropertiesChanged
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A date picker; DateTime is the chosen date and time.</summary>
    Public Class DateEdit
        Inherits DateTimePicker
        Implements IEditValueControl
        Private ReadOnly _properties As RepositoryItemDateEdit
        Public Event EditValueChanged As EventHandler Implements IEditValueControl.EditValueChanged

        Public Sub New()
            Me.New(New RepositoryItemDateEdit)
        End Sub

        ''' <summary>
        ''' This constructor does not subscribe to Properties.Changed, so later changes to the item,
        ''' ReadOnly among them, never reach the picker; a DevExpress DateEdit follows its
        ''' Properties.
        ''' </summary>
        Friend Sub New(properties As RepositoryItemDateEdit)
            _properties = properties
            Format = DateTimePickerFormat.Short
        End Sub

        Public ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return _properties
            End Get
        End Property

        Public Property DateTime As Date
            Get
                Return Value
            End Get
            Set(v As Date)
                Value = If(v < MinDate, MinDate, If(v > MaxDate, MaxDate, v))
            End Set
        End Property

        ''' <summary>The date; setting Nothing or a non-date leaves the shown date unchanged.</summary>
        Public Property EditValue As Object Implements IEditValueControl.EditValue
            Get
                ' The getter never returns Nothing, because it always gives the picker's date; a
                ' DevExpress DateEdit can hold a null EditValue and then shows an empty box.
                Return Value
            End Get
            Set(v As Object)
                If Not IsEmptyValue(v) AndAlso IsDate(v) Then DateTime = CDate(v)
            End Set
        End Property

        Protected Overrides Sub OnValueChanged(e As EventArgs)
            MyBase.OnValueChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>A number editor (the editor of a RepositoryItemSpinEdit).</summary>
    Friend Class SpinEdit
        Inherits NumericUpDown
        Implements IEditValueControl
        Private ReadOnly _properties As RepositoryItemSpinEdit
        Public Event EditValueChanged As EventHandler Implements IEditValueControl.EditValueChanged

        ''' <summary>
        ''' The item's IsFloatValue and ReadOnly are read only once, here, and later changes to the
        ''' item are not applied; a DevExpress SpinEdit follows its Properties.
        ''' </summary>
        Friend Sub New(properties As RepositoryItemSpinEdit)
            _properties = properties
            Minimum = Decimal.MinValue
            Maximum = Decimal.MaxValue
            DecimalPlaces = If(properties.IsFloatValue, 2, 0)
            [ReadOnly] = properties.ReadOnly
        End Sub

        Public Property EditValue As Object Implements IEditValueControl.EditValue
            Get
                If _properties.IsFloatValue Then Return Value
                Return CInt(Value)
            End Get
            Set(v As Object)
                Value = If(IsEmptyValue(v) OrElse Not IsNumeric(v), 0D, CDec(v))
            End Set
        End Property

        Protected Overrides Sub OnValueChanged(e As EventArgs)
            MyBase.OnValueChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        ' Mono leaves a single typed digit that replaced the selection out of Value (UserEdit stays False);
        ' parse the text before the owner validates.
        Protected Overrides Sub OnValidating(e As CancelEventArgs)
            ValidateEditText()
            MyBase.OnValidating(e)
        End Sub
    End Class

    ''' <summary>A check box; Properties.Caption is its text. Setting Checked raises CheckedChanged.</summary>
    Public Class CheckEdit
        Inherits CheckBox
        Implements IEditValueControl
        Private ReadOnly _properties As RepositoryItemCheckEdit
        Public Event EditValueChanged As EventHandler Implements IEditValueControl.EditValueChanged

        Public Sub New()
            Me.New(New RepositoryItemCheckEdit)
        End Sub

        Friend Sub New(properties As RepositoryItemCheckEdit)
            _properties = properties
            AddHandler properties.Changed, AddressOf OnPropertiesChanged
            ApplyProperties()
        End Sub

        Public ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return _properties
            End Get
        End Property

        Public Property EditValue As Object Implements IEditValueControl.EditValue
            Get
                Return Checked
            End Get
            Set(v As Object)
                Checked = Not IsEmptyValue(v) AndAlso CBool(v)
            End Set
        End Property

        Private Sub OnPropertiesChanged(sender As Object, e As EventArgs)
            ApplyProperties()
        End Sub

        Private Sub ApplyProperties()
            Text = _properties.Caption
            AutoCheck = Not _properties.ReadOnly
            ApplyAppearance(Me, _properties.Appearance)
        End Sub

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            MyBase.OnCheckedChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then RemoveHandler _properties.Changed, AddressOf OnPropertiesChanged
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A picture box; LoadImage asks for a file. EditValue is the Image, or its bytes when PictureStoreMode is ByteArray.</summary>
    Public Class PictureEdit
        Inherits PictureBox
        Implements IEditValueControl
        Private ReadOnly _properties As RepositoryItemPictureEdit
        Private _menu As ContextMenuStrip
        Public Event EditValueChanged As EventHandler Implements IEditValueControl.EditValueChanged

        Public Sub New()
            Me.New(New RepositoryItemPictureEdit)
        End Sub

        Friend Sub New(properties As RepositoryItemPictureEdit)
            _properties = properties
            AddHandler properties.Changed, AddressOf OnPropertiesChanged
            ApplyProperties()
        End Sub

        Public ReadOnly Property Properties As RepositoryItemPictureEdit
            Get
                Return _properties
            End Get
        End Property

        Public Shadows Property Image As Image
            Get
                Return MyBase.Image
            End Get
            Set(value As Image)
                MyBase.Image = value
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property EditValue As Object Implements IEditValueControl.EditValue
            Get
                If Image Is Nothing OrElse _properties.PictureStoreMode <> PictureStoreMode.ByteArray Then Return Image
                Using ms As New MemoryStream()
                    Dim fmt = Image.RawFormat
                    If fmt.Guid = Imaging.ImageFormat.MemoryBmp.Guid Then fmt = Imaging.ImageFormat.Png
                    Image.Save(ms, fmt)
                    Return ms.ToArray()
                End Using
            End Get
            Set(v As Object)
                If TypeOf v Is Image Then
                    Image = CType(v, Image)
                ElseIf TypeOf v Is Byte() AndAlso CType(v, Byte()).Length > 0 Then
                    Try
                        Image = Image.FromStream(New MemoryStream(CType(v, Byte())))
                    Catch ex As ArgumentException
                        Image = Nothing
                    End Try
                Else
                    Image = Nothing
                End If
            End Set
        End Property

        ''' <summary>Asks for a picture file and shows it.</summary>
        Public Sub LoadImage()
            Using dlg As New OpenFileDialog With {.Filter = "Image Files|*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.tif;*.tiff;*.ico|All Files|*.*"}
                If dlg.ShowDialog() <> DialogResult.OK Then Return
                Try
                    Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(dlg.FileName)))
                Catch ex As ArgumentException
                    MessageBox.Show("The file is not a picture: " & dlg.FileName)
                End Try
            End Using
        End Sub

        Private Sub OnPropertiesChanged(sender As Object, e As EventArgs)
            ApplyProperties()
        End Sub

        Private Sub ApplyProperties()
            ' Stretch, StretchHorizontal and StretchVertical all stretch in both directions, and
            ' Squeeze zooms even small pictures. In DevExpress, StretchHorizontal and
            ' StretchVertical stretch along one axis only, and Squeeze shrinks only pictures
            ' larger than the control.
            Select Case _properties.SizeMode
                Case PictureSizeMode.Stretch, PictureSizeMode.StretchHorizontal, PictureSizeMode.StretchVertical : SizeMode = PictureBoxSizeMode.StretchImage
                Case PictureSizeMode.Zoom, PictureSizeMode.Squeeze : SizeMode = PictureBoxSizeMode.Zoom
                Case Else : SizeMode = PictureBoxSizeMode.Normal
            End Select
            BorderStyle = If(_properties.BorderStyle = BorderStyles.NoBorder, BorderStyle.None, BorderStyle.FixedSingle)
            ApplyAppearance(Me, _properties.Appearance)
            If _properties.ContextMenuStrip IsNot Nothing Then
                ContextMenuStrip = _properties.ContextMenuStrip
            ElseIf _properties.ShowMenu Then
                ContextMenuStrip = DefaultMenu()
            Else
                ContextMenuStrip = Nothing
            End If
        End Sub

        ''' <summary>The built-in menu: Load and Clear.</summary>
        Private Function DefaultMenu() As ContextMenuStrip
            ' The DevExpress picture menu also offers Cut, Copy, Paste and Save; this stub offers
            ' only Load and Clear.
            If _menu Is Nothing Then
                _menu = New ContextMenuStrip()
                _menu.Items.Add("Load...", Nothing, Sub() LoadImage())
                _menu.Items.Add("Clear", Nothing, Sub() Image = Nothing)
            End If
            Return _menu
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                RemoveHandler _properties.Changed, AddressOf OnPropertiesChanged
                If _menu IsNot Nothing Then _menu.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A value shown as a link; clicking it raises the item's OpenLink (the editor of a RepositoryItemHyperLinkEdit).</summary>
    Friend Class HyperLinkEdit
        Inherits LinkLabel
        Implements IEditValueControl
        Private ReadOnly _properties As RepositoryItemHyperLinkEdit
        Private _value As Object
        Public Event EditValueChanged As EventHandler Implements IEditValueControl.EditValueChanged

        Friend Sub New(properties As RepositoryItemHyperLinkEdit)
            _properties = properties
        End Sub

        Public Property EditValue As Object Implements IEditValueControl.EditValue
            Get
                Return _value
            End Get
            Set(v As Object)
                _value = v
                Text = If(IsEmptyValue(v), "", v.ToString())
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>
        ''' Every link click raises OpenLink here, and SingleClick is never read; in DevExpress,
        ''' SingleClick decides whether a single click or a Ctrl+click opens the link.
        ''' </summary>
        Protected Overrides Sub OnLinkClicked(e As LinkLabelLinkClickedEventArgs)
            MyBase.OnLinkClicked(e)
            _properties.RaiseOpenLink(Me, New OpenLinkEventArgs(_value))
        End Sub
    End Class

    ''' <summary>Draws Text as a UPC-A bar code (11 digits get their check digit) with the digits below it.</summary>
    Public Class BarCodeControl
        Inherits Control
        ''' <summary>
        ''' Whatever the Symbology type, the control draws UPC-A, and it reads only CalcCheckSum
        ''' from Symbology. The DevExpress control encodes the text in the symbology that is set.
        ''' </summary>
        Public Property Symbology As XtraPrinting.BarCode.BarCodeGeneratorBase

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            BackColor = Color.White
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            DrawBarCode(e.Graphics, New Rectangle(Point.Empty, ClientSize))
        End Sub

        ''' <summary>The 12 UPC-A digits for Text, or Nothing when Text is not 11 or 12 digits. An 11-digit text gets its check digit; so does a 12-digit one when CalcCheckSum is on.</summary>
        Friend Function UpcDigits() As String
            Dim t = If(Text, "").Trim()
            If Not t.All(Function(c) Char.IsDigit(c)) OrElse (t.Length <> 11 AndAlso t.Length <> 12) Then Return Nothing
            If t.Length = 12 AndAlso (Symbology Is Nothing OrElse Not Symbology.CalcCheckSum) Then Return t
            t = t.Substring(0, 11)
            Dim sum = 0
            For i = 0 To 10
                sum += (AscW(t(i)) - 48) * If(i Mod 2 = 0, 3, 1)
            Next
            Return t & CStr((10 - sum Mod 10) Mod 10)
        End Function

        ''' <summary>Draws the bar code filling bounds (inside Padding); used for painting and for printing the control.</summary>
        Friend Sub DrawBarCode(g As Graphics, bounds As Rectangle)
            Using back As New SolidBrush(BackColor)
                g.FillRectangle(back, bounds)
            End Using
            Dim area As New Rectangle(bounds.X + Padding.Left, bounds.Y + Padding.Top, bounds.Width - Padding.Horizontal, bounds.Height - Padding.Vertical)
            Dim digits = UpcDigits()
            Dim textHeight = Font.Height
            If digits Is Nothing Then
                TextRenderer.DrawText(g, Text, Font, area, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                Return
            End If
            Dim modules = UpcModules(digits)
            Dim moduleWidth = area.Width / CSng(modules.Length)
            Dim barHeight = Math.Max(1, area.Height - textHeight)
            Using fore As New SolidBrush(ForeColor)
                For i = 0 To modules.Length - 1
                    If modules(i) Then g.FillRectangle(fore, area.X + i * moduleWidth, area.Y, moduleWidth, barHeight)
                Next
                Using fmt As New StringFormat With {.Alignment = StringAlignment.Center}
                    g.DrawString(digits, Font, fore, New RectangleF(area.X, area.Y + barHeight, area.Width, textHeight), fmt)
                End Using
            End Using
        End Sub

        ''' <summary>The 95 modules (True = bar) of a 12-digit UPC-A code.</summary>
        Private Shared Function UpcModules(digits As String) As Boolean()
            Dim leftCodes = {"0001101", "0011001", "0010011", "0111101", "0100011", "0110001", "0101111", "0111011", "0110111", "0001011"}
            Dim sb As New System.Text.StringBuilder("101")
            For i = 0 To 5
                sb.Append(leftCodes(AscW(digits(i)) - 48))
            Next
            sb.Append("01010")
            For i = 6 To 11
                sb.Append(New String(leftCodes(AscW(digits(i)) - 48).Select(Function(c) If(c = "0"c, "1"c, "0"c)).ToArray()))
            Next
            sb.Append("101")
            Return sb.ToString().Select(Function(c) c = "1"c).ToArray()
        End Function
    End Class

End Namespace
