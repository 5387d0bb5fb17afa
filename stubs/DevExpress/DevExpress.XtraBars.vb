' Stand-in for DevExpress.XtraBars (.Ribbon, .Helpers, .Docking, .Docking2010): the ribbon is a MenuStrip (pages are
' menus, groups are sections, items are entries), the status bar a StatusStrip, dock panels are Panels with a caption
' bar, tabbed documents are maximised MDI children with a strip of tab buttons. Only the members Melderex uses.
Imports System.ComponentModel

Namespace DevExpress.XtraBars

    Public Enum BarItemVisibility
        Always
        Never
        OnlyInCustomizing
        OnlyInRuntime
    End Enum

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public Sub New(item As BarItem, link As BarItemLink)
            Me.Item = item : Me.Link = link
        End Sub
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As BarItemLink
    End Class

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    ''' <summary>One appearance of an item in a group, status bar or sub menu; Entry is the ToolStripItem shown for it.</summary>
    Public Class BarItemLink
        Friend Sub New(item As BarItem, beginGroup As Boolean)
            Me.Item = item : Me.BeginGroup = beginGroup
        End Sub
        Public ReadOnly Property Item As BarItem
        Public Property BeginGroup As Boolean
        Friend Entry As ToolStripItem
        Friend Separator As ToolStripItem
        Friend Group As Ribbon.RibbonPageGroup
    End Class

    Public Class BarItemLinkCollection
        Implements IEnumerable(Of BarItemLink)
        Private ReadOnly _links As New List(Of BarItemLink)
        Friend Event Changed As EventHandler

        Public Function Add(item As BarItem) As BarItemLink
            Return Add(item, False)
        End Function
        Public Function Add(item As BarItem, beginGroup As Boolean) As BarItemLink
            Dim link As New BarItemLink(item, beginGroup)
            _links.Add(link)
            item.Links.Add(link)
            RaiseEvent Changed(Me, EventArgs.Empty)
            Return link
        End Function
        Public Sub Clear()
            For Each l In _links
                l.Item.Links.Remove(l)
            Next
            _links.Clear()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return _links.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As BarItemLink
            Get
                Return _links(index)
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator(Of BarItemLink) Implements IEnumerable(Of BarItemLink).GetEnumerator
            Return _links.GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>Base of the bar items. Each link of the item gets a ToolStripItem; setting a property updates them all.</summary>
    <DesignTimeVisible(False)>
    Public Class BarItem
        Inherits Component
        Private _caption As String = ""
        Private _glyph, _largeGlyph As Image
        Private _hint As String = ""
        Private _enabled As Boolean = True
        Private _visibility As BarItemVisibility = BarItemVisibility.Always
        Friend ReadOnly Links As New List(Of BarItemLink)
        Friend Ribbon As Ribbon.RibbonControl

        Public Event ItemClick As ItemClickEventHandler

        Public Property Id As Integer
        Public Property Name As String = ""
        ''' <summary>
        ''' Stored only: ApplyTo shows Glyph or else LargeGlyph, unlike DevExpress, where an index
        ''' picks an image from the ribbon's Images or LargeImages collection.
        ''' </summary>
        Public Property ImageIndex As Integer = -1
        Public Property LargeImageIndex As Integer = -1
        Public Property Tag As Object

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "")
                RefreshEntries()
            End Set
        End Property
        Public Property Glyph As Image
            Get
                Return _glyph
            End Get
            Set(value As Image)
                _glyph = value
                RefreshEntries()
            End Set
        End Property
        Public Property LargeGlyph As Image
            Get
                Return _largeGlyph
            End Get
            Set(value As Image)
                _largeGlyph = value
                RefreshEntries()
            End Set
        End Property
        Public Property Hint As String
            Get
                Return _hint
            End Get
            Set(value As String)
                _hint = If(value, "")
                RefreshEntries()
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                RefreshEntries()
            End Set
        End Property
        Public Property Visibility As BarItemVisibility
            Get
                Return _visibility
            End Get
            Set(value As BarItemVisibility)
                _visibility = value
                RefreshEntries()
            End Set
        End Property

        ''' <summary>Raises ItemClick as a click on the item does.</summary>
        Public Sub PerformClick()
            OnItemClick(If(Links.Count > 0, Links(0), Nothing))
        End Sub

        Friend Sub OnItemClick(link As BarItemLink)
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me, link))
        End Sub

        Friend ReadOnly Property Shown As Boolean
            Get
                Return _visibility = BarItemVisibility.Always OrElse _visibility = BarItemVisibility.OnlyInRuntime
            End Get
        End Property

        ''' <summary>A new entry for a link in a menu (inStatusBar False) or in the status bar.</summary>
        Friend Overridable Function CreateEntry(link As BarItemLink, inStatusBar As Boolean) As ToolStripItem
            Dim entry As ToolStripItem = If(inStatusBar, CType(New ToolStripButton(), ToolStripItem), New ToolStripMenuItem())
            AddHandler entry.Click, Sub() OnItemClick(link)
            Return entry
        End Function

        Friend Sub Attach(link As BarItemLink, entry As ToolStripItem)
            link.Entry = entry
            entry.Name = Name
            ApplyTo(link)
        End Sub

        Friend Sub RefreshEntries()
            For Each l In Links
                If l.Entry IsNot Nothing Then ApplyTo(l)
            Next
        End Sub

        Private Sub ApplyTo(link As BarItemLink)
            Dim e = link.Entry
            e.Text = _caption
            e.Image = If(_glyph, _largeGlyph)
            e.ToolTipText = _hint
            e.Enabled = _enabled
            Dim groupShown = link.Group Is Nothing OrElse link.Group.Visible
            e.Available = Shown AndAlso groupShown
            If link.Separator IsNot Nothing Then link.Separator.Available = e.Available
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    ''' <summary>Shows its Caption as text (a label in the status bar, an entry in a menu).</summary>
    Public Class BarStaticItem
        Inherits BarItem
        Public Property TextAlignment As StringAlignment = StringAlignment.Near
        Friend Overrides Function CreateEntry(link As BarItemLink, inStatusBar As Boolean) As ToolStripItem
            If inStatusBar Then Return New ToolStripStatusLabel() With {.TextAlign = ContentAlignment.MiddleLeft}
            Return MyBase.CreateEntry(link, inStatusBar)
        End Function
    End Class

    ''' <summary>A sub menu holding its own ItemLinks.</summary>
    Public Class BarSubItem
        Inherits BarItem
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection

        Public Sub New()
            AddHandler ItemLinks.Changed, Sub() If Ribbon IsNot Nothing Then Ribbon.Rebuild()
        End Sub

        Friend Overrides Function CreateEntry(link As BarItemLink, inStatusBar As Boolean) As ToolStripItem
            Dim menu As New ToolStripMenuItem()
            For Each l In ItemLinks
                l.Group = Nothing
                Dim e = l.Item.CreateEntry(l, False)
                menu.DropDownItems.Add(e)
                l.Item.Attach(l, e)
            Next
            Return menu
        End Function
    End Class

    Public Class BarButtonGroup
        Inherits BarSubItem
    End Class

    Public Class BarListItem
        Inherits BarItem
    End Class

    Public Class BarDockingMenuItem
        Inherits BarItem
    End Class

    Public Class RibbonGalleryBarItem
        Inherits BarItem
    End Class

    ''' <summary>Stored only.</summary>
    Public Class PopupMenu
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
        Public Property Ribbon As Ribbon.RibbonControl
        Public Property Name As String = ""
    End Class

End Namespace

Namespace DevExpress.XtraBars.Ribbon

    ''' <summary>A Form whose Ribbon is its main menu strip and whose StatusBar is docked at the bottom.</summary>
    Public Class RibbonForm
        Inherits Form
        Private _ribbon As RibbonControl
        Private _statusBar As RibbonStatusBar

        Public Property Ribbon As RibbonControl
            Get
                Return _ribbon
            End Get
            Set(value As RibbonControl)
                _ribbon = value
                If value Is Nothing Then Return
                If Not Controls.Contains(value) Then Controls.Add(value)
                value.SendToBack()
                MainMenuStrip = value
            End Set
        End Property

        Public Property StatusBar As RibbonStatusBar
            Get
                Return _statusBar
            End Get
            Set(value As RibbonStatusBar)
                _statusBar = value
                If value IsNot Nothing AndAlso Not Controls.Contains(value) Then Controls.Add(value)
            End Set
        End Property
    End Class

    Public Class RibbonPageCollection
        Inherits DevExpress.Utils.ChangeNotifyingCollection(Of RibbonPage)
    End Class

    Public Class RibbonPageGroupCollection
        Inherits DevExpress.Utils.ChangeNotifyingCollection(Of RibbonPageGroup)
    End Class

    Public Class BarItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of BarItem)
        Friend Owner As RibbonControl
        Public Sub AddRange(items As BarItem())
            For Each i In items
                Add(i)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As BarItem)
            MyBase.InsertItem(index, item)
            item.Ribbon = Owner
        End Sub
    End Class

    ''' <summary>A top-level menu of the ribbon.</summary>
    <DesignTimeVisible(False)>
    Public Class RibbonPage
        Inherits Component
        Private _text As String = ""
        Private _visible As Boolean = True
        Friend Ribbon As RibbonControl
        Friend Entry As ToolStripMenuItem

        Public Sub New()
            AddHandler Groups.Changed, Sub() If Ribbon IsNot Nothing Then Ribbon.Rebuild()
        End Sub
        Public Sub New(text As String)
            Me.New()
            _text = text
        End Sub

        Public ReadOnly Property Groups As New RibbonPageGroupCollection
        Public Property Name As String = ""
        Public Property Image As Image
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
                If Entry IsNot Nothing Then Entry.Text = _text
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If Entry IsNot Nothing Then Entry.Available = value
            End Set
        End Property
    End Class

    ''' <summary>A section of a page's menu: its caption, then its item links.</summary>
    <DesignTimeVisible(False)>
    Public Class RibbonPageGroup
        Inherits Component
        Private _text As String = ""
        Private _visible As Boolean = True
        Friend Page As RibbonPage
        Friend Header As ToolStripItem
        Friend Separator As ToolStripItem

        Public Sub New()
            AddHandler ItemLinks.Changed, Sub() If Page IsNot Nothing AndAlso Page.Ribbon IsNot Nothing Then Page.Ribbon.Rebuild()
        End Sub
        Public Sub New(text As String)
            Me.New()
            _text = text
        End Sub

        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
        Public Property Name As String = ""
        ''' <summary>
        ''' Stored only: group headers here are plain labels with no caption button, unlike
        ''' DevExpress, where this shows a button in the group's caption.
        ''' </summary>
        Public Property ShowCaptionButton As Boolean = True
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
                If Header IsNot Nothing Then Header.Text = _text
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If Header IsNot Nothing Then Header.Available = value AndAlso _text <> ""
                If Separator IsNot Nothing Then Separator.Available = value
                For Each l In ItemLinks
                    l.Item.RefreshEntries()
                Next
            End Set
        End Property
    End Class

    ''' <summary>The ribbon as a MenuStrip. Items (the bar items) shadows the MenuStrip's own Items.</summary>
    Public Class RibbonControl
        Inherits MenuStrip
        Implements ISupportInitialize
        Private _initializing As Boolean
        Private ReadOnly _entries As New List(Of ToolStripItem)

        Public Sub New()
            _items.Owner = Me
            AddHandler Pages.Changed, Sub() Rebuild()
        End Sub

        Private ReadOnly _items As New BarItemCollection
        Public Shadows ReadOnly Property Items As BarItemCollection
            Get
                Return _items
            End Get
        End Property
        Public ReadOnly Property Pages As New RibbonPageCollection
        Public Property MaxItemId As Integer
        Public Property StatusBar As RibbonStatusBar
        Public Property ApplicationButtonDropDownControl As Object
        Public Property Images As Object
        Public Property LargeImages As Object

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            Rebuild()
        End Sub

        ''' <summary>Recreates the menus from the pages, groups and links.</summary>
        Friend Sub Rebuild()
            If _initializing Then Return
            For Each e In _entries
                MyBase.Items.Remove(e)
            Next
            _entries.Clear()
            For Each page In Pages
                page.Ribbon = Me
                Dim top As New ToolStripMenuItem(page.Text) With {.Name = page.Name}
                page.Entry = top
                For Each group In page.Groups
                    group.Page = page
                    group.Separator = Nothing
                    If top.DropDownItems.Count > 0 Then
                        group.Separator = New ToolStripSeparator()
                        top.DropDownItems.Add(group.Separator)
                    End If
                    group.Header = New ToolStripLabel(group.Text) With {.Font = New Font(Font, FontStyle.Bold), .ForeColor = SystemColors.GrayText}
                    top.DropDownItems.Add(group.Header)
                    For Each link In group.ItemLinks
                        link.Group = group
                        link.Separator = Nothing
                        If link.BeginGroup Then
                            link.Separator = New ToolStripSeparator()
                            top.DropDownItems.Add(link.Separator)
                        End If
                        Dim entry = link.Item.CreateEntry(link, False)
                        top.DropDownItems.Add(entry)
                        link.Item.Attach(link, entry)
                    Next
                    group.Visible = group.Visible
                Next
                top.Available = page.Visible
                _entries.Add(top)
                MyBase.Items.Add(top)
            Next
        End Sub
    End Class

    ''' <summary>A StatusStrip showing its item links (a BarStaticItem as a label with its Caption).</summary>
    Public Class RibbonStatusBar
        Inherits StatusStrip
        Public Sub New()
            AddHandler ItemLinks.Changed, Sub() Rebuild()
        End Sub
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
        Public Property Ribbon As RibbonControl

        Private Sub Rebuild()
            Items.Clear()
            For Each link In ItemLinks
                Dim entry = link.Item.CreateEntry(link, True)
                Items.Add(entry)
                link.Item.Attach(link, entry)
            Next
        End Sub
    End Class

    ''' <summary>Stored only.</summary>
    Public Class ApplicationMenu
        Inherits PopupMenu
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    ''' <summary>Stored only.</summary>
    Public Class GalleryDropDown
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public Property Ribbon As RibbonControl
        Public Property Name As String = ""
    End Class

End Namespace

Namespace DevExpress.XtraBars.Ribbon.Gallery
    Public Class GalleryControlGallery
    End Class
End Namespace

Namespace DevExpress.XtraBars.Helpers
    ''' <summary>
    ''' InitSkinGallery leaves the gallery item empty, unlike DevExpress, which fills it with the
    ''' available skins.
    ''' </summary>
    Public NotInheritable Class SkinHelper
        ''' <summary>Skins are not drawn here: nothing to fill.</summary>
        Public Shared Sub InitSkinGallery(galleryItem As RibbonGalleryBarItem, useDefaultCustomSkins As Boolean)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Docking

    Public Enum DockingStyle
        Float
        Top
        Bottom
        Left
        Right
        Fill
    End Enum

    Public Enum DockVisibility
        Visible
        Hidden
        AutoHide
    End Enum

    Public Class DockPanelOptions
        Public Property ShowCloseButton As Boolean = True
    End Class

    ''' <summary>Holds the form's root panels; the panels dock themselves.</summary>
    Public Class DockManager
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public Property Form As ContainerControl
        Public ReadOnly Property RootPanels As New List(Of DockPanel)
        Public ReadOnly Property TopZIndexControls As New List(Of String)
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The panel's content area; fills its DockPanel below the caption bar.</summary>
    Public Class ControlContainer
        Inherits Panel
    End Class

    ''' <summary>
    ''' A docked Panel with a caption bar (pin button: auto-hide; close button when Options.ShowCloseButton).
    ''' Auto-hidden, it shrinks to a strip showing its caption; a click on the strip shows it again.
    ''' </summary>
    Public Class DockPanel
        Inherits Panel
        Private Const CaptionHeight As Integer = 20
        Private Const StripSize As Integer = 22
        Private _dock As DockingStyle = DockingStyle.Float
        Private _visibility As DockVisibility = DockVisibility.Visible
        Private _expanded As Integer

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
            Padding = New Padding(0, CaptionHeight, 0, 0)
        End Sub

        Public ReadOnly Property Options As New DockPanelOptions
        Public Property ID As Guid
        Public Property FloatVertical As Boolean
        Public Property OriginalSize As Size

        Public Shadows Property Dock As DockingStyle
            Get
                Return _dock
            End Get
            Set(value As DockingStyle)
                _dock = value
                Select Case value
                    Case DockingStyle.Top : MyBase.Dock = DockStyle.Top
                    Case DockingStyle.Bottom : MyBase.Dock = DockStyle.Bottom
                    Case DockingStyle.Left : MyBase.Dock = DockStyle.Left
                    Case DockingStyle.Right : MyBase.Dock = DockStyle.Right
                    Case DockingStyle.Fill : MyBase.Dock = DockStyle.Fill
                    ' Float only undocks the panel inside its parent here, unlike DevExpress,
                    ' where a floating panel is shown in its own float window.
                    Case Else : MyBase.Dock = DockStyle.None
                End Select
            End Set
        End Property

        Private ReadOnly Property Sideways As Boolean
            Get
                Return _dock = DockingStyle.Left OrElse _dock = DockingStyle.Right
            End Get
        End Property

        Private ReadOnly Property Collapsed As Boolean
            Get
                Return _visibility = DockVisibility.AutoHide
            End Get
        End Property

        Public Property Visibility As DockVisibility
            Get
                Return _visibility
            End Get
            Set(value As DockVisibility)
                If value = _visibility Then Return
                If Collapsed Then Expand()
                _visibility = value
                MyBase.Visible = value <> DockVisibility.Hidden
                If Collapsed Then Collapse()
                Invalidate()
            End Set
        End Property

        ''' <summary>While auto-hidden, the width the panel has when shown.</summary>
        Public Shadows Property Width As Integer
            Get
                Return If(Collapsed AndAlso Sideways, _expanded, MyBase.Width)
            End Get
            Set(value As Integer)
                If Collapsed AndAlso Sideways Then _expanded = value Else MyBase.Width = value
            End Set
        End Property

        ''' <summary>An auto-hidden panel is already collapsed to its strip here.</summary>
        Public Sub HideImmediately()
        End Sub

        Private Sub Collapse()
            _expanded = If(Sideways, MyBase.Width, MyBase.Height)
            For Each c As Control In Controls
                c.Visible = False
            Next
            Padding = Padding.Empty
            If Sideways Then MyBase.Width = StripSize Else MyBase.Height = StripSize
        End Sub

        Private Sub Expand()
            _visibility = DockVisibility.Visible
            Padding = New Padding(0, CaptionHeight, 0, 0)
            If Sideways Then MyBase.Width = _expanded Else MyBase.Height = _expanded
            For Each c As Control In Controls
                c.Visible = True
            Next
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is ControlContainer Then e.Control.Dock = DockStyle.Fill
        End Sub

        Private Function PinBounds() As Rectangle
            Return New Rectangle(ClientSize.Width - If(Options.ShowCloseButton, 40, 20), 0, 20, CaptionHeight)
        End Function

        Private Function CloseBounds() As Rectangle
            Return New Rectangle(ClientSize.Width - 20, 0, 20, CaptionHeight)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            If Collapsed Then
                g.FillRectangle(SystemBrushes.ControlDark, ClientRectangle)
                Dim state = g.Save()
                If Sideways Then
                    g.TranslateTransform(ClientSize.Width - 3, 4)
                    g.RotateTransform(90)
                Else
                    g.TranslateTransform(4, 3)
                End If
                g.DrawString(Text, Font, SystemBrushes.ControlLightLight, 0, 0)
                g.Restore(state)
                Return
            End If
            g.FillRectangle(SystemBrushes.ActiveCaption, 0, 0, ClientSize.Width, CaptionHeight)
            g.DrawString(Text, Font, SystemBrushes.ActiveCaptionText, 4, 3)
            Dim pin = PinBounds()
            g.DrawRectangle(SystemPens.ActiveCaptionText, pin.X + 6, 5, 8, 9)
            g.DrawLine(SystemPens.ActiveCaptionText, pin.X + 10, 14, pin.X + 10, 18)
            If Options.ShowCloseButton Then
                Dim c = CloseBounds()
                g.DrawLine(SystemPens.ActiveCaptionText, c.X + 6, 6, c.X + 13, 13)
                g.DrawLine(SystemPens.ActiveCaptionText, c.X + 13, 6, c.X + 6, 13)
            End If
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If Collapsed Then
                Visibility = DockVisibility.Visible
            ElseIf Options.ShowCloseButton AndAlso CloseBounds().Contains(e.Location) Then
                Visibility = DockVisibility.Hidden
            ElseIf PinBounds().Contains(e.Location) Then
                Visibility = DockVisibility.AutoHide
            End If
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Docking2010

    ''' <summary>Makes MdiParent an MDI container and hands it to the View, which turns MDI children into documents.</summary>
    Public Class DocumentManager
        Inherits Component
        Implements ISupportInitialize
        Private _mdiParent As Form
        Private _view As Views.BaseView

        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property ViewCollection As New List(Of Views.BaseView)

        Public Property MdiParent As Form
            Get
                Return _mdiParent
            End Get
            Set(value As Form)
                _mdiParent = value
                If value IsNot Nothing Then value.IsMdiContainer = True
                Attach()
            End Set
        End Property

        Public Property View As Views.BaseView
            Get
                Return _view
            End Get
            Set(value As Views.BaseView)
                _view = value
                Attach()
            End Set
        End Property

        Private Sub Attach()
            If _mdiParent IsNot Nothing AndAlso _view IsNot Nothing Then _view.Attach(_mdiParent)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Docking2010.Views

    ''' <summary>A form shown as a document; Caption follows the form's Text.</summary>
    Public Class BaseDocument
        Private _image As Image
        Friend Button As ToolStripButton

        Friend Sub New(form As Form)
            Me.Form = form
        End Sub

        Public ReadOnly Property Form As Form
        Public ReadOnly Property Control As Control
            Get
                Return Form
            End Get
        End Property
        Public ReadOnly Property Caption As String
            Get
                Return Form.Text
            End Get
        End Property
        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                If Button IsNot Nothing Then Button.Image = value
            End Set
        End Property
    End Class

    Public Class BaseViewController
        Private ReadOnly _view As BaseView
        Friend Sub New(view As BaseView)
            _view = view
        End Sub

        Public Function Activate(document As BaseDocument) As Boolean
            If document Is Nothing Then Return False
            document.Form.Activate()
            Return True
        End Function

        ''' <summary>Shows the form as a maximised MDI child document; returns its document (the existing one if it has one).</summary>
        Public Function AddDocument(form As Form) As BaseDocument
            Return _view.Add(form)
        End Function

        Public Function Close(document As BaseDocument) As Boolean
            If document Is Nothing Then Return False
            document.Form.Close()
            Return True
        End Function
    End Class

    ''' <summary>
    ''' Keeps the documents of an MDI parent: each MDI child that is added or activated becomes a maximised document with a
    ''' tab button in a strip under the menu; closing the form removes its document.
    ''' </summary>
    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize
        Private ReadOnly _documents As New List(Of BaseDocument)
        Private _parent As Form
        Private _strip As ToolStrip

        Public Sub New()
            Controller = New BaseViewController(Me)
        End Sub
        Public Sub New(container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public ReadOnly Property Controller As BaseViewController
        Public ReadOnly Property Documents As IList(Of BaseDocument)
            Get
                Return _documents.AsReadOnly()
            End Get
        End Property

        ''' <summary>
        ''' BeginUpdate and EndUpdate are empty here, so nothing is held back between them, unlike
        ''' DevExpress, where changes made between the two calls are applied together at EndUpdate.
        ''' </summary>
        Public Sub BeginUpdate()
        End Sub
        Public Sub EndUpdate()
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Friend Sub Attach(parent As Form)
            If _parent Is parent Then Return
            _parent = parent
            _strip = New ToolStrip() With {.Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden, .Visible = False}
            Dim closeButton As New ToolStripButton("Close") With {.Alignment = ToolStripItemAlignment.Right}
            AddHandler closeButton.Click, Sub() If _parent.ActiveMdiChild IsNot Nothing Then _parent.ActiveMdiChild.Close()
            _strip.Items.Add(closeButton)
            parent.Controls.Add(_strip)
            _strip.BringToFront()
            For Each c As Control In parent.Controls
                If TypeOf c Is MdiClient Then c.BringToFront()
            Next
            AddHandler parent.MdiChildActivate, AddressOf OnMdiChildActivate
            AddHandler parent.Shown, AddressOf OnMdiChildActivate
        End Sub

        ' Also runs when the parent is first shown: children shown while it loaded kept their design size.
        Private Sub OnMdiChildActivate(sender As Object, e As EventArgs)
            Dim child = _parent.ActiveMdiChild
            If child IsNot Nothing AndAlso Not child.IsDisposed Then
                If Find(child) Is Nothing Then Add(child) Else Maximize(child)
            End If
            For Each d In _documents
                d.Button.Checked = d.Form Is child
            Next
        End Sub

        Private Function Find(form As Form) As BaseDocument
            Return _documents.FirstOrDefault(Function(d) d.Form Is form)
        End Function

        Friend Function Add(form As Form) As BaseDocument
            Dim doc = Find(form)
            If doc IsNot Nothing Then Return doc
            doc = New BaseDocument(form)
            _documents.Add(doc)
            If _parent IsNot Nothing AndAlso form.MdiParent Is Nothing Then form.MdiParent = _parent
            If _strip IsNot Nothing Then
                doc.Button = New ToolStripButton(form.Text) With {.Checked = True}
                AddHandler doc.Button.Click, Sub() form.Activate()
                _strip.Items.Add(doc.Button)
                _strip.Visible = True
            End If
            AddHandler form.TextChanged, Sub() If doc.Button IsNot Nothing Then doc.Button.Text = form.Text
            AddHandler form.FormClosed, Sub() Remove(doc)
            AddHandler form.Disposed, Sub() Remove(doc)
            If Not form.Visible Then form.Show()
            Maximize(form)
            Return doc
        End Function

        ' Mono puts the other children back to their normal size when one is maximised, and a child maximised
        ' before it is laid out can keep its state without its size: each is maximised anew when it comes forward.
        Private Sub Maximize(form As Form)
            Dim client = _parent?.Controls.OfType(Of MdiClient)().FirstOrDefault()
            If form.WindowState = FormWindowState.Maximized AndAlso (client Is Nothing OrElse form.Width >= client.ClientSize.Width) Then Return
            form.WindowState = FormWindowState.Normal
            form.WindowState = FormWindowState.Maximized
        End Sub

        Private Sub Remove(doc As BaseDocument)
            If Not _documents.Remove(doc) Then Return
            If doc.Button IsNot Nothing Then
                _strip.Items.Remove(doc.Button)
                _strip.Visible = _documents.Count > 0
            End If
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Docking2010.Views.Tabbed
    Public Class TabbedView
        Inherits BaseView
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
    End Class
End Namespace
