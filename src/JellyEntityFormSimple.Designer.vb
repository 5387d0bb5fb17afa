<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JellyEntityFormSimple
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(JellyEntityFormSimple))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanelFilter = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.btnGroup = New DevExpress.XtraEditors.ButtonEdit()
        Me.btnFindPanelOptions = New DevExpress.XtraEditors.SimpleButton()
        Me.ceAllowFindPanel = New DevExpress.XtraEditors.CheckEdit()
        Me.ceAllowFilter = New DevExpress.XtraEditors.CheckEdit()
        Me.ceAutoFilterRow = New DevExpress.XtraEditors.CheckEdit()
        Me.ceColumnFilterList = New DevExpress.XtraEditors.CheckEdit()
        Me.ceFilterList = New DevExpress.XtraEditors.CheckEdit()
        Me.ceFilterEditor = New DevExpress.XtraEditors.CheckEdit()
        Me.DockPanelDetails = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel4_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.VGridControlDetails = New DevExpress.XtraVerticalGrid.VGridControl()
        Me.ImageCollectionLarge = New DevExpress.Utils.ImageCollection(Me.components)
        Me.PanelControlGrid = New DevExpress.XtraEditors.PanelControl()
        Me.GridControlMain = New DevExpress.XtraGrid.GridControl()
        Me.GridViewMain = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.toolTipStyleController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.ImageCollectionSmall = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanelFilter.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.btnGroup.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceAllowFindPanel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceAllowFilter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceAutoFilterRow.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceColumnFilterList.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceFilterList.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceFilterEditor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanelDetails.SuspendLayout()
        Me.DockPanel4_Container.SuspendLayout()
        CType(Me.VGridControlDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControlGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControlGrid.SuspendLayout()
        CType(Me.GridControlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DockManager1
        '
        Me.DockManager1.Form = Me
        Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.DockPanelFilter, Me.DockPanelDetails})
        Me.DockManager1.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "DevExpress.XtraBars.StandaloneBarDockControl", "System.Windows.Forms.StatusBar", "System.Windows.Forms.MenuStrip", "System.Windows.Forms.StatusStrip", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl"})
        '
        'DockPanelFilter
        '
        Me.DockPanelFilter.Controls.Add(Me.DockPanel1_Container)
        Me.DockPanelFilter.Dock = DevExpress.XtraBars.Docking.DockingStyle.Top
        Me.DockPanelFilter.FloatVertical = True
        Me.DockPanelFilter.ID = New System.Guid("3983e635-8368-452f-9042-2e41626dc533")
        Me.DockPanelFilter.Location = New System.Drawing.Point(0, 0)
        Me.DockPanelFilter.Name = "DockPanelFilter"
        Me.DockPanelFilter.OriginalSize = New System.Drawing.Size(200, 85)
        Me.DockPanelFilter.Size = New System.Drawing.Size(910, 85)
        Me.DockPanelFilter.Text = "Options Panel"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.Controls.Add(Me.PanelControl2)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(4, 23)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(902, 58)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.btnGroup)
        Me.PanelControl2.Controls.Add(Me.btnFindPanelOptions)
        Me.PanelControl2.Controls.Add(Me.ceAllowFindPanel)
        Me.PanelControl2.Controls.Add(Me.ceAllowFilter)
        Me.PanelControl2.Controls.Add(Me.ceAutoFilterRow)
        Me.PanelControl2.Controls.Add(Me.ceColumnFilterList)
        Me.PanelControl2.Controls.Add(Me.ceFilterList)
        Me.PanelControl2.Controls.Add(Me.ceFilterEditor)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(902, 58)
        Me.PanelControl2.TabIndex = 10
        '
        'btnGroup
        '
        Me.btnGroup.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnGroup.EditValue = "buttonEdit4"
        Me.btnGroup.Location = New System.Drawing.Point(647, 2)
        Me.btnGroup.Name = "btnGroup"
        Me.btnGroup.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.btnGroup.Properties.Appearance.Options.UseBackColor = True
        Me.btnGroup.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.btnGroup.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.btnGroup.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.btnGroup.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        SerializableAppearanceObject1.Options.UseTextOptions = True
        SerializableAppearanceObject1.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        SerializableAppearanceObject2.Options.UseTextOptions = True
        SerializableAppearanceObject2.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        SerializableAppearanceObject3.Options.UseTextOptions = True
        SerializableAppearanceObject3.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.btnGroup.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "New", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("btnGroup.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "New", "New", Nothing, False), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Save", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("btnGroup.Properties.Buttons1"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "Save", "Save", Nothing, False), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Delete", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.Ribbon_Exit_32x32, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, "Delete", "Delete", Nothing, False)})
        Me.btnGroup.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.btnGroup.Size = New System.Drawing.Size(253, 53)
        Me.btnGroup.TabIndex = 8
        '
        'btnFindPanelOptions
        '
        Me.btnFindPanelOptions.ImageIndex = 3
        Me.btnFindPanelOptions.Location = New System.Drawing.Point(426, 29)
        Me.btnFindPanelOptions.Name = "btnFindPanelOptions"
        Me.btnFindPanelOptions.Size = New System.Drawing.Size(142, 24)
        Me.btnFindPanelOptions.TabIndex = 7
        Me.btnFindPanelOptions.Text = "Find Panel Options..."
        '
        'ceAllowFindPanel
        '
        Me.ceAllowFindPanel.Location = New System.Drawing.Point(424, 7)
        Me.ceAllowFindPanel.Name = "ceAllowFindPanel"
        Me.ceAllowFindPanel.Properties.Caption = "Allow Find Panel"
        Me.ceAllowFindPanel.Size = New System.Drawing.Size(112, 19)
        Me.ceAllowFindPanel.TabIndex = 6
        '
        'ceAllowFilter
        '
        Me.ceAllowFilter.Location = New System.Drawing.Point(16, 8)
        Me.ceAllowFilter.Name = "ceAllowFilter"
        Me.ceAllowFilter.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ceAllowFilter.Properties.Appearance.Options.UseFont = True
        Me.ceAllowFilter.Properties.Caption = "Allow Filter"
        Me.ceAllowFilter.Size = New System.Drawing.Size(93, 19)
        Me.ceAllowFilter.TabIndex = 0
        '
        'ceAutoFilterRow
        '
        Me.ceAutoFilterRow.Location = New System.Drawing.Point(114, 27)
        Me.ceAutoFilterRow.Name = "ceAutoFilterRow"
        Me.ceAutoFilterRow.Properties.Caption = "Show Auto Filter Row"
        Me.ceAutoFilterRow.Size = New System.Drawing.Size(128, 19)
        Me.ceAutoFilterRow.TabIndex = 3
        '
        'ceColumnFilterList
        '
        Me.ceColumnFilterList.Location = New System.Drawing.Point(257, 27)
        Me.ceColumnFilterList.Name = "ceColumnFilterList"
        Me.ceColumnFilterList.Properties.Caption = "Allow column MRU filter list"
        Me.ceColumnFilterList.Size = New System.Drawing.Size(152, 19)
        Me.ceColumnFilterList.TabIndex = 5
        '
        'ceFilterList
        '
        Me.ceFilterList.Location = New System.Drawing.Point(257, 7)
        Me.ceFilterList.Name = "ceFilterList"
        Me.ceFilterList.Properties.Caption = "Allow MRU filter list"
        Me.ceFilterList.Size = New System.Drawing.Size(152, 19)
        Me.ceFilterList.TabIndex = 4
        '
        'ceFilterEditor
        '
        Me.ceFilterEditor.Location = New System.Drawing.Point(114, 7)
        Me.ceFilterEditor.Name = "ceFilterEditor"
        Me.ceFilterEditor.Properties.Caption = "Allow Filter Editor"
        Me.ceFilterEditor.Size = New System.Drawing.Size(128, 19)
        Me.ceFilterEditor.TabIndex = 2
        '
        'DockPanelDetails
        '
        Me.DockPanelDetails.Controls.Add(Me.DockPanel4_Container)
        Me.DockPanelDetails.Dock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.DockPanelDetails.ID = New System.Guid("383ac92f-186e-4002-a2fc-d934620bf551")
        Me.DockPanelDetails.Location = New System.Drawing.Point(651, 85)
        Me.DockPanelDetails.Name = "DockPanelDetails"
        Me.DockPanelDetails.OriginalSize = New System.Drawing.Size(259, 200)
        Me.DockPanelDetails.Size = New System.Drawing.Size(259, 329)
        Me.DockPanelDetails.Text = "Edit Details"
        '
        'DockPanel4_Container
        '
        Me.DockPanel4_Container.Controls.Add(Me.VGridControlDetails)
        Me.DockPanel4_Container.Location = New System.Drawing.Point(4, 23)
        Me.DockPanel4_Container.Name = "DockPanel4_Container"
        Me.DockPanel4_Container.Size = New System.Drawing.Size(251, 302)
        Me.DockPanel4_Container.TabIndex = 0
        '
        'VGridControlDetails
        '
        Me.VGridControlDetails.Appearance.Category.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.VGridControlDetails.Appearance.Category.Options.UseFont = True
        Me.VGridControlDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VGridControlDetails.Location = New System.Drawing.Point(0, 0)
        Me.VGridControlDetails.Name = "VGridControlDetails"
        Me.VGridControlDetails.OptionsBehavior.UseEnterAsTab = True
        Me.VGridControlDetails.OptionsMenu.EnableContextMenu = True
        Me.VGridControlDetails.Size = New System.Drawing.Size(251, 302)
        Me.VGridControlDetails.TabIndex = 14
        Me.VGridControlDetails.TreeButtonStyle = DevExpress.XtraVerticalGrid.TreeButtonStyle.ExplorerBar
        '
        'ImageCollectionLarge
        '
        Me.ImageCollectionLarge.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageCollectionLarge.ImageStream = CType(resources.GetObject("ImageCollectionLarge.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionLarge.Images.SetKeyName(0, "Ribbon_New_32x32.png")
        Me.ImageCollectionLarge.Images.SetKeyName(1, "Ribbon_Open_32x32.png")
        Me.ImageCollectionLarge.Images.SetKeyName(2, "Ribbon_Close_32x32.png")
        Me.ImageCollectionLarge.Images.SetKeyName(3, "Ribbon_Find_32x32.png")
        Me.ImageCollectionLarge.Images.SetKeyName(4, "Ribbon_Save_32x32.png")
        Me.ImageCollectionLarge.Images.SetKeyName(5, "Ribbon_SaveAs_32x32.png")
        Me.ImageCollectionLarge.Images.SetKeyName(6, "Ribbon_Exit_32x32.png")
        Me.ImageCollectionLarge.Images.SetKeyName(7, "Ribbon_Content_32x32.png")
        Me.ImageCollectionLarge.Images.SetKeyName(8, "Ribbon_Info_32x32.png")
        '
        'PanelControlGrid
        '
        Me.PanelControlGrid.Controls.Add(Me.GridControlMain)
        Me.PanelControlGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControlGrid.Location = New System.Drawing.Point(0, 85)
        Me.PanelControlGrid.Name = "PanelControlGrid"
        Me.PanelControlGrid.Size = New System.Drawing.Size(651, 329)
        Me.PanelControlGrid.TabIndex = 3
        '
        'GridControlMain
        '
        Me.GridControlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlMain.Location = New System.Drawing.Point(2, 2)
        Me.GridControlMain.MainView = Me.GridViewMain
        Me.GridControlMain.Name = "GridControlMain"
        Me.GridControlMain.Size = New System.Drawing.Size(647, 325)
        Me.GridControlMain.TabIndex = 0
        Me.GridControlMain.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewMain})
        '
        'GridViewMain
        '
        Me.GridViewMain.GridControl = Me.GridControlMain
        Me.GridViewMain.Name = "GridViewMain"
        Me.GridViewMain.OptionsBehavior.Editable = False
        Me.GridViewMain.OptionsSelection.EnableAppearanceFocusedCell = False
        '
        'toolTipStyleController
        '
        Me.toolTipStyleController.AllowHtmlText = True
        Me.toolTipStyleController.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolTipStyleController.Appearance.Options.UseFont = True
        Me.toolTipStyleController.AppearanceTitle.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.toolTipStyleController.AppearanceTitle.Options.UseFont = True
        Me.toolTipStyleController.AutoPopDelay = 2000
        Me.toolTipStyleController.CloseOnClick = DevExpress.Utils.DefaultBoolean.[True]
        Me.toolTipStyleController.ImageIndex = 8
        Me.toolTipStyleController.ImageList = Me.ImageCollectionLarge
        Me.toolTipStyleController.Rounded = True
        Me.toolTipStyleController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'ImageCollectionSmall
        '
        Me.ImageCollectionSmall.ImageStream = CType(resources.GetObject("ImageCollectionSmall.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionSmall.Images.SetKeyName(0, "Ribbon_New_16x16.png")
        Me.ImageCollectionSmall.Images.SetKeyName(1, "Ribbon_Open_16x16.png")
        Me.ImageCollectionSmall.Images.SetKeyName(2, "Ribbon_Close_16x16.png")
        Me.ImageCollectionSmall.Images.SetKeyName(3, "Ribbon_Find_16x16.png")
        Me.ImageCollectionSmall.Images.SetKeyName(4, "Ribbon_Save_16x16.png")
        Me.ImageCollectionSmall.Images.SetKeyName(5, "Ribbon_SaveAs_16x16.png")
        Me.ImageCollectionSmall.Images.SetKeyName(6, "Ribbon_Exit_16x16.png")
        Me.ImageCollectionSmall.Images.SetKeyName(7, "Ribbon_Content_16x16.png")
        Me.ImageCollectionSmall.Images.SetKeyName(8, "Ribbon_Info_16x16.png")
        Me.ImageCollectionSmall.Images.SetKeyName(9, "Ribbon_Bold_16x16.png")
        Me.ImageCollectionSmall.Images.SetKeyName(10, "Ribbon_Italic_16x16.png")
        Me.ImageCollectionSmall.Images.SetKeyName(11, "Ribbon_Underline_16x16.png")
        Me.ImageCollectionSmall.Images.SetKeyName(12, "Ribbon_AlignLeft_16x16.png")
        Me.ImageCollectionSmall.Images.SetKeyName(13, "Ribbon_AlignCenter_16x16.png")
        Me.ImageCollectionSmall.Images.SetKeyName(14, "Ribbon_AlignRight_16x16.png")
        '
        'JellyEntityFormSimple
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 414)
        Me.Controls.Add(Me.PanelControlGrid)
        Me.Controls.Add(Me.DockPanelDetails)
        Me.Controls.Add(Me.DockPanelFilter)
        Me.Name = "JellyEntityFormSimple"
        Me.Text = "JellyEntityFormSimple"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanelFilter.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.btnGroup.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceAllowFindPanel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceAllowFilter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceAutoFilterRow.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceColumnFilterList.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceFilterList.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceFilterEditor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanelDetails.ResumeLayout(False)
        Me.DockPanel4_Container.ResumeLayout(False)
        CType(Me.VGridControlDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControlGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControlGrid.ResumeLayout(False)
        CType(Me.GridControlMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionSmall, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanelDetails As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel4_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents DockPanelFilter As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents PanelControlGrid As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GridControlMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewMain As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Private WithEvents btnFindPanelOptions As DevExpress.XtraEditors.SimpleButton
    Private WithEvents ceAllowFindPanel As DevExpress.XtraEditors.CheckEdit
    Private WithEvents ceAllowFilter As DevExpress.XtraEditors.CheckEdit
    Private WithEvents ceAutoFilterRow As DevExpress.XtraEditors.CheckEdit
    Private WithEvents ceColumnFilterList As DevExpress.XtraEditors.CheckEdit
    Private WithEvents ceFilterList As DevExpress.XtraEditors.CheckEdit
    Private WithEvents ceFilterEditor As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents VGridControlDetails As DevExpress.XtraVerticalGrid.VGridControl
    Private WithEvents ImageCollectionLarge As DevExpress.Utils.ImageCollection
    Private WithEvents btnGroup As DevExpress.XtraEditors.ButtonEdit
    Private WithEvents toolTipStyleController As DevExpress.Utils.ToolTipController
    Private WithEvents ImageCollectionSmall As DevExpress.Utils.ImageCollection
End Class
