<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCheckForUpgrades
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCheckForUpgrades))
        Me.rcCheckForUpgrades = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiCheck = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiUpgrade = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.rpSave = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgCheckForUpgrades = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        Me.grdComponents = New DevExpress.XtraGrid.GridControl()
        Me.grdvComponents = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colComponentName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCurrentVersion = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAvailableVersion = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.rcCheckForUpgrades, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.grdComponents, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvComponents, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcCheckForUpgrades
        '
        resources.ApplyResources(Me.rcCheckForUpgrades, "rcCheckForUpgrades")
        Me.rcCheckForUpgrades.ApplicationIcon = My.Resources.Resources.check_for_upgrades_32
        Me.rcCheckForUpgrades.ExpandCollapseItem.Id = 0
        Me.rcCheckForUpgrades.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcCheckForUpgrades.ExpandCollapseItem, Me.bbiCheck, Me.bbiUpgrade, Me.bbiCancel})
        Me.rcCheckForUpgrades.MaxItemId = 3
        Me.rcCheckForUpgrades.Name = "rcCheckForUpgrades"
        Me.rcCheckForUpgrades.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpSave})
        Me.rcCheckForUpgrades.ShowToolbarCustomizeItem = False
        Me.rcCheckForUpgrades.StatusBar = Me.RibbonStatusBar
        Me.rcCheckForUpgrades.Toolbar.ShowCustomizeItem = False
        '
        'bbiCheck
        '
        resources.ApplyResources(Me.bbiCheck, "bbiCheck")
        Me.bbiCheck.Id = 0
        Me.bbiCheck.LargeGlyph = My.Resources.Resources.track_32
        Me.bbiCheck.Name = "bbiCheck"
        '
        'bbiUpgrade
        '
        resources.ApplyResources(Me.bbiUpgrade, "bbiUpgrade")
        Me.bbiUpgrade.Id = 1
        Me.bbiUpgrade.LargeGlyph = My.Resources.Resources.check_for_upgrades_32
        Me.bbiUpgrade.Name = "bbiUpgrade"
        '
        'bbiCancel
        '
        resources.ApplyResources(Me.bbiCancel, "bbiCancel")
        Me.bbiCancel.Id = 2
        Me.bbiCancel.LargeGlyph = My.Resources.Resources.Cancel
        Me.bbiCancel.Name = "bbiCancel"
        '
        'rpSave
        '
        Me.rpSave.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgCheckForUpgrades})
        Me.rpSave.Name = "rpSave"
        resources.ApplyResources(Me.rpSave, "rpSave")
        '
        'rpgCheckForUpgrades
        '
        Me.rpgCheckForUpgrades.ItemLinks.Add(Me.bbiCheck)
        Me.rpgCheckForUpgrades.ItemLinks.Add(Me.bbiUpgrade)
        Me.rpgCheckForUpgrades.ItemLinks.Add(Me.bbiCancel)
        Me.rpgCheckForUpgrades.Name = "rpgCheckForUpgrades"
        Me.rpgCheckForUpgrades.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgCheckForUpgrades, "rpgCheckForUpgrades")
        '
        'RibbonStatusBar
        '
        resources.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcCheckForUpgrades
        '
        'ClientPanel
        '
        resources.ApplyResources(Me.ClientPanel, "ClientPanel")
        Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ClientPanel.Controls.Add(Me.grdComponents)
        Me.ClientPanel.Name = "ClientPanel"
        '
        'grdComponents
        '
        resources.ApplyResources(Me.grdComponents, "grdComponents")
        '
        'grdComponents.EmbeddedNavigator
        '
        Me.grdComponents.EmbeddedNavigator.AccessibleDescription = resources.GetString("grdComponents.EmbeddedNavigator.AccessibleDescription")
        Me.grdComponents.EmbeddedNavigator.AccessibleName = resources.GetString("grdComponents.EmbeddedNavigator.AccessibleName")
        Me.grdComponents.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("grdComponents.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.grdComponents.EmbeddedNavigator.Anchor = CType(resources.GetObject("grdComponents.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.grdComponents.EmbeddedNavigator.BackgroundImage = CType(resources.GetObject("grdComponents.EmbeddedNavigator.BackgroundImage"), System.Drawing.Image)
        Me.grdComponents.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("grdComponents.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.grdComponents.EmbeddedNavigator.ImeMode = CType(resources.GetObject("grdComponents.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.grdComponents.EmbeddedNavigator.Margin = CType(resources.GetObject("grdComponents.EmbeddedNavigator.Margin"), System.Windows.Forms.Padding)
        Me.grdComponents.EmbeddedNavigator.MaximumSize = CType(resources.GetObject("grdComponents.EmbeddedNavigator.MaximumSize"), System.Drawing.Size)
        Me.grdComponents.EmbeddedNavigator.TextLocation = CType(resources.GetObject("grdComponents.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.grdComponents.EmbeddedNavigator.ToolTip = resources.GetString("grdComponents.EmbeddedNavigator.ToolTip")
        Me.grdComponents.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("grdComponents.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.grdComponents.EmbeddedNavigator.ToolTipTitle = resources.GetString("grdComponents.EmbeddedNavigator.ToolTipTitle")
        Me.grdComponents.MainView = Me.grdvComponents
        Me.grdComponents.Name = "grdComponents"
        Me.grdComponents.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvComponents, Me.GridView2})
        '
        'grdvComponents
        '
        resources.ApplyResources(Me.grdvComponents, "grdvComponents")
        Me.grdvComponents.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colComponentName, Me.colCurrentVersion, Me.colAvailableVersion})
        Me.grdvComponents.GridControl = Me.grdComponents
        Me.grdvComponents.Name = "grdvComponents"
        Me.grdvComponents.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grdvComponents.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grdvComponents.OptionsBehavior.Editable = False
        Me.grdvComponents.OptionsCustomization.AllowColumnMoving = False
        Me.grdvComponents.OptionsCustomization.AllowColumnResizing = False
        Me.grdvComponents.OptionsCustomization.AllowFilter = False
        Me.grdvComponents.OptionsCustomization.AllowGroup = False
        Me.grdvComponents.OptionsCustomization.AllowQuickHideColumns = False
        Me.grdvComponents.OptionsCustomization.AllowSort = False
        Me.grdvComponents.OptionsFilter.AllowColumnMRUFilterList = False
        Me.grdvComponents.OptionsFilter.AllowFilterEditor = False
        Me.grdvComponents.OptionsFilter.AllowMRUFilterList = False
        Me.grdvComponents.OptionsView.ShowGroupPanel = False
        Me.grdvComponents.OptionsView.ShowViewCaption = True
        '
        'colComponentName
        '
        resources.ApplyResources(Me.colComponentName, "colComponentName")
        Me.colComponentName.FieldName = "ComponentName"
        Me.colComponentName.Name = "colComponentName"
        '
        'colCurrentVersion
        '
        resources.ApplyResources(Me.colCurrentVersion, "colCurrentVersion")
        Me.colCurrentVersion.FieldName = "CurrentVersion"
        Me.colCurrentVersion.Name = "colCurrentVersion"
        '
        'colAvailableVersion
        '
        resources.ApplyResources(Me.colAvailableVersion, "colAvailableVersion")
        Me.colAvailableVersion.FieldName = "AvailableVersion"
        Me.colAvailableVersion.Name = "colAvailableVersion"
        '
        'GridView2
        '
        resources.ApplyResources(Me.GridView2, "GridView2")
        Me.GridView2.GridControl = Me.grdComponents
        Me.GridView2.Name = "GridView2"
        '
        'frmCheckForUpgrades
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcCheckForUpgrades)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCheckForUpgrades"
        Me.Ribbon = Me.rcCheckForUpgrades
        Me.ShowInTaskbar = False
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.rcCheckForUpgrades, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.grdComponents, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvComponents, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rcCheckForUpgrades As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpSave As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgCheckForUpgrades As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents bbiCheck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiUpgrade As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents grdComponents As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdvComponents As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colComponentName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCurrentVersion As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAvailableVersion As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
End Class
