<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommodities
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommodities))
        Me.rcManageCommodities = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiAddCommodity = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEditCommodity = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDeleteCommodity = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancelCommodity = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAddShipperReference = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEditShipperReference = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDeleteShipperReference = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancelShipperReference = New DevExpress.XtraBars.BarButtonItem()
        Me.rpCommodities = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgManageCommodities = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpShipperReferences = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgShipperReferences = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        Me.grdShipperReferences = New DevExpress.XtraGrid.GridControl()
        Me.grdvShipperReferences = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colReference = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grdCommodities = New DevExpress.XtraGrid.GridControl()
        Me.grdvCommodities = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.rcManageCommodities, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.grdShipperReferences, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvShipperReferences, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdCommodities, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvCommodities, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcManageCommodities
        '
        resources.ApplyResources(Me.rcManageCommodities, "rcManageCommodities")
        Me.rcManageCommodities.ApplicationIcon = My.Resources.Resources.manage_commodities_32
        '
        '
        '
        Me.rcManageCommodities.ExpandCollapseItem.Id = 0
        Me.rcManageCommodities.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcManageCommodities.ExpandCollapseItem, Me.bbiAddCommodity, Me.bbiEditCommodity, Me.bbiDeleteCommodity, Me.bbiCancelCommodity, Me.bbiAddShipperReference, Me.bbiEditShipperReference, Me.bbiDeleteShipperReference, Me.bbiCancelShipperReference})
        Me.rcManageCommodities.MaxItemId = 8
        Me.rcManageCommodities.Name = "rcManageCommodities"
        Me.rcManageCommodities.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpCommodities, Me.rpShipperReferences})
        Me.rcManageCommodities.ShowToolbarCustomizeItem = False
        Me.rcManageCommodities.StatusBar = Me.RibbonStatusBar
        Me.rcManageCommodities.Toolbar.ShowCustomizeItem = False
        '
        'bbiAddCommodity
        '
        resources.ApplyResources(Me.bbiAddCommodity, "bbiAddCommodity")
        Me.bbiAddCommodity.Id = 0
        Me.bbiAddCommodity.LargeGlyph = My.Resources.Resources.Add
        Me.bbiAddCommodity.Name = "bbiAddCommodity"
        '
        'bbiEditCommodity
        '
        resources.ApplyResources(Me.bbiEditCommodity, "bbiEditCommodity")
        Me.bbiEditCommodity.Id = 1
        Me.bbiEditCommodity.LargeGlyph = My.Resources.Resources.Manage_Commodities_edit
        Me.bbiEditCommodity.Name = "bbiEditCommodity"
        '
        'bbiDeleteCommodity
        '
        resources.ApplyResources(Me.bbiDeleteCommodity, "bbiDeleteCommodity")
        Me.bbiDeleteCommodity.Id = 2
        Me.bbiDeleteCommodity.LargeGlyph = My.Resources.Resources.Delete
        Me.bbiDeleteCommodity.Name = "bbiDeleteCommodity"
        '
        'bbiCancelCommodity
        '
        resources.ApplyResources(Me.bbiCancelCommodity, "bbiCancelCommodity")
        Me.bbiCancelCommodity.Id = 3
        Me.bbiCancelCommodity.LargeGlyph = My.Resources.Resources.Cancel
        Me.bbiCancelCommodity.Name = "bbiCancelCommodity"
        '
        'bbiAddShipperReference
        '
        resources.ApplyResources(Me.bbiAddShipperReference, "bbiAddShipperReference")
        Me.bbiAddShipperReference.Id = 4
        Me.bbiAddShipperReference.LargeGlyph = My.Resources.Resources.new_entry_32
        Me.bbiAddShipperReference.Name = "bbiAddShipperReference"
        '
        'bbiEditShipperReference
        '
        resources.ApplyResources(Me.bbiEditShipperReference, "bbiEditShipperReference")
        Me.bbiEditShipperReference.Id = 5
        Me.bbiEditShipperReference.LargeGlyph = My.Resources.Resources.edit_entry_32
        Me.bbiEditShipperReference.Name = "bbiEditShipperReference"
        '
        'bbiDeleteShipperReference
        '
        resources.ApplyResources(Me.bbiDeleteShipperReference, "bbiDeleteShipperReference")
        Me.bbiDeleteShipperReference.Id = 6
        Me.bbiDeleteShipperReference.LargeGlyph = My.Resources.Resources.delete_entry_32
        Me.bbiDeleteShipperReference.Name = "bbiDeleteShipperReference"
        '
        'bbiCancelShipperReference
        '
        resources.ApplyResources(Me.bbiCancelShipperReference, "bbiCancelShipperReference")
        Me.bbiCancelShipperReference.Id = 7
        Me.bbiCancelShipperReference.LargeGlyph = My.Resources.Resources.Cancel
        Me.bbiCancelShipperReference.Name = "bbiCancelShipperReference"
        '
        'rpCommodities
        '
        Me.rpCommodities.Appearance.GradientMode = CType(resources.GetObject("rpCommodities.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.rpCommodities.Appearance.Image = CType(resources.GetObject("rpCommodities.Appearance.Image"), System.Drawing.Image)
        Me.rpCommodities.Appearance.Options.UseTextOptions = True
        Me.rpCommodities.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.None
        '
        '
        '
        Me.rpCommodities.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgManageCommodities})
        Me.rpCommodities.Name = "rpCommodities"
        resources.ApplyResources(Me.rpCommodities, "rpCommodities")
        '
        'rpgManageCommodities
        '
        Me.rpgManageCommodities.ItemLinks.Add(Me.bbiAddCommodity)
        Me.rpgManageCommodities.ItemLinks.Add(Me.bbiEditCommodity)
        Me.rpgManageCommodities.ItemLinks.Add(Me.bbiDeleteCommodity)
        Me.rpgManageCommodities.ItemLinks.Add(Me.bbiCancelCommodity)
        Me.rpgManageCommodities.Name = "rpgManageCommodities"
        Me.rpgManageCommodities.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgManageCommodities, "rpgManageCommodities")
        '
        'rpShipperReferences
        '
        Me.rpShipperReferences.Appearance.GradientMode = CType(resources.GetObject("rpShipperReferences.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.rpShipperReferences.Appearance.Image = CType(resources.GetObject("rpShipperReferences.Appearance.Image"), System.Drawing.Image)
        Me.rpShipperReferences.Appearance.Options.UseTextOptions = True
        Me.rpShipperReferences.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.None
        '
        '
        '
        Me.rpShipperReferences.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgShipperReferences})
        Me.rpShipperReferences.Name = "rpShipperReferences"
        resources.ApplyResources(Me.rpShipperReferences, "rpShipperReferences")
        '
        'rpgShipperReferences
        '
        Me.rpgShipperReferences.ItemLinks.Add(Me.bbiAddShipperReference)
        Me.rpgShipperReferences.ItemLinks.Add(Me.bbiEditShipperReference)
        Me.rpgShipperReferences.ItemLinks.Add(Me.bbiDeleteShipperReference)
        Me.rpgShipperReferences.ItemLinks.Add(Me.bbiCancelShipperReference)
        Me.rpgShipperReferences.Name = "rpgShipperReferences"
        Me.rpgShipperReferences.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgShipperReferences, "rpgShipperReferences")
        '
        'RibbonStatusBar
        '
        resources.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcManageCommodities
        '
        'ClientPanel
        '
        resources.ApplyResources(Me.ClientPanel, "ClientPanel")
        Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ClientPanel.Controls.Add(Me.grdShipperReferences)
        Me.ClientPanel.Controls.Add(Me.grdCommodities)
        Me.ClientPanel.Name = "ClientPanel"
        '
        'grdShipperReferences
        '
        resources.ApplyResources(Me.grdShipperReferences, "grdShipperReferences")
        '
        '
        '
        Me.grdShipperReferences.EmbeddedNavigator.AccessibleDescription = resources.GetString("grdShipperReferences.EmbeddedNavigator.AccessibleDescription")
        Me.grdShipperReferences.EmbeddedNavigator.AccessibleName = resources.GetString("grdShipperReferences.EmbeddedNavigator.AccessibleName")
        Me.grdShipperReferences.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("grdShipperReferences.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.grdShipperReferences.EmbeddedNavigator.Anchor = CType(resources.GetObject("grdShipperReferences.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.grdShipperReferences.EmbeddedNavigator.BackgroundImage = CType(resources.GetObject("grdShipperReferences.EmbeddedNavigator.BackgroundImage"), System.Drawing.Image)
        Me.grdShipperReferences.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("grdShipperReferences.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.grdShipperReferences.EmbeddedNavigator.ImeMode = CType(resources.GetObject("grdShipperReferences.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.grdShipperReferences.EmbeddedNavigator.Margin = CType(resources.GetObject("grdShipperReferences.EmbeddedNavigator.Margin"), System.Windows.Forms.Padding)
        Me.grdShipperReferences.EmbeddedNavigator.MaximumSize = CType(resources.GetObject("grdShipperReferences.EmbeddedNavigator.MaximumSize"), System.Drawing.Size)
        Me.grdShipperReferences.EmbeddedNavigator.TextLocation = CType(resources.GetObject("grdShipperReferences.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.grdShipperReferences.EmbeddedNavigator.ToolTip = resources.GetString("grdShipperReferences.EmbeddedNavigator.ToolTip")
        Me.grdShipperReferences.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("grdShipperReferences.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.grdShipperReferences.EmbeddedNavigator.ToolTipTitle = resources.GetString("grdShipperReferences.EmbeddedNavigator.ToolTipTitle")
        Me.grdShipperReferences.MainView = Me.grdvShipperReferences
        Me.grdShipperReferences.Name = "grdShipperReferences"
        Me.grdShipperReferences.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvShipperReferences, Me.GridView3})
        '
        'grdvShipperReferences
        '
        resources.ApplyResources(Me.grdvShipperReferences, "grdvShipperReferences")
        Me.grdvShipperReferences.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colReference})
        Me.grdvShipperReferences.GridControl = Me.grdShipperReferences
        Me.grdvShipperReferences.Name = "grdvShipperReferences"
        Me.grdvShipperReferences.OptionsBehavior.Editable = False
        Me.grdvShipperReferences.OptionsCustomization.AllowColumnMoving = False
        Me.grdvShipperReferences.OptionsCustomization.AllowFilter = False
        Me.grdvShipperReferences.OptionsCustomization.AllowGroup = False
        Me.grdvShipperReferences.OptionsFilter.AllowFilterEditor = False
        Me.grdvShipperReferences.OptionsView.ShowGroupPanel = False
        '
        'colReference
        '
        resources.ApplyResources(Me.colReference, "colReference")
        Me.colReference.FieldName = "Text"
        Me.colReference.Name = "colReference"
        '
        'GridView3
        '
        resources.ApplyResources(Me.GridView3, "GridView3")
        Me.GridView3.GridControl = Me.grdShipperReferences
        Me.GridView3.Name = "GridView3"
        '
        'grdCommodities
        '
        resources.ApplyResources(Me.grdCommodities, "grdCommodities")
        '
        '
        '
        Me.grdCommodities.EmbeddedNavigator.AccessibleDescription = resources.GetString("grdCommodities.EmbeddedNavigator.AccessibleDescription")
        Me.grdCommodities.EmbeddedNavigator.AccessibleName = resources.GetString("grdCommodities.EmbeddedNavigator.AccessibleName")
        Me.grdCommodities.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("grdCommodities.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.grdCommodities.EmbeddedNavigator.Anchor = CType(resources.GetObject("grdCommodities.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.grdCommodities.EmbeddedNavigator.BackgroundImage = CType(resources.GetObject("grdCommodities.EmbeddedNavigator.BackgroundImage"), System.Drawing.Image)
        Me.grdCommodities.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("grdCommodities.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.grdCommodities.EmbeddedNavigator.ImeMode = CType(resources.GetObject("grdCommodities.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.grdCommodities.EmbeddedNavigator.Margin = CType(resources.GetObject("grdCommodities.EmbeddedNavigator.Margin"), System.Windows.Forms.Padding)
        Me.grdCommodities.EmbeddedNavigator.MaximumSize = CType(resources.GetObject("grdCommodities.EmbeddedNavigator.MaximumSize"), System.Drawing.Size)
        Me.grdCommodities.EmbeddedNavigator.TextLocation = CType(resources.GetObject("grdCommodities.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.grdCommodities.EmbeddedNavigator.ToolTip = resources.GetString("grdCommodities.EmbeddedNavigator.ToolTip")
        Me.grdCommodities.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("grdCommodities.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.grdCommodities.EmbeddedNavigator.ToolTipTitle = resources.GetString("grdCommodities.EmbeddedNavigator.ToolTipTitle")
        Me.grdCommodities.MainView = Me.grdvCommodities
        Me.grdCommodities.Name = "grdCommodities"
        Me.grdCommodities.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvCommodities, Me.GridView2})
        '
        'grdvCommodities
        '
        resources.ApplyResources(Me.grdvCommodities, "grdvCommodities")
        Me.grdvCommodities.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colName})
        Me.grdvCommodities.GridControl = Me.grdCommodities
        Me.grdvCommodities.Name = "grdvCommodities"
        Me.grdvCommodities.OptionsBehavior.Editable = False
        Me.grdvCommodities.OptionsCustomization.AllowColumnMoving = False
        Me.grdvCommodities.OptionsCustomization.AllowFilter = False
        Me.grdvCommodities.OptionsCustomization.AllowGroup = False
        Me.grdvCommodities.OptionsFilter.AllowFilterEditor = False
        Me.grdvCommodities.OptionsView.ShowGroupPanel = False
        '
        'colName
        '
        resources.ApplyResources(Me.colName, "colName")
        Me.colName.FieldName = "Commodity_Name"
        Me.colName.Name = "colName"
        '
        'GridView2
        '
        resources.ApplyResources(Me.GridView2, "GridView2")
        Me.GridView2.GridControl = Me.grdCommodities
        Me.GridView2.Name = "GridView2"
        '
        'frmCommodities
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcManageCommodities)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCommodities"
        Me.Ribbon = Me.rcManageCommodities
        Me.ShowInTaskbar = False
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.rcManageCommodities, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.grdShipperReferences, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvShipperReferences, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdCommodities, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvCommodities, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rcManageCommodities As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpCommodities As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgManageCommodities As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents bbiAddCommodity As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEditCommodity As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDeleteCommodity As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCancelCommodity As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents grdCommodities As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdvCommodities As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents rpShipperReferences As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgShipperReferences As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAddShipperReference As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEditShipperReference As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDeleteShipperReference As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCancelShipperReference As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents grdShipperReferences As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdvShipperReferences As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colReference As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
End Class
