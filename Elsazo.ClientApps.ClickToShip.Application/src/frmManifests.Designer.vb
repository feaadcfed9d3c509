<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManifests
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManifests))
        Me.rcManifests = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiPrint = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.rpManifests = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgManifests = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        Me.grdManifests = New DevExpress.XtraGrid.GridControl()
        Me.grdvManifests = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colManifestID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colManifestName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDateTime = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIsManifestToFile = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.rcManifests, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.grdManifests, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvManifests, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcManifests
        '
        resources.ApplyResources(Me.rcManifests, "rcManifests")
        Me.rcManifests.ApplicationIcon = My.Resources.Resources.finalize_shipments_32
        Me.rcManifests.ExpandCollapseItem.Id = 0
        Me.rcManifests.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcManifests.ExpandCollapseItem, Me.bbiPrint, Me.bbiCancel})
        Me.rcManifests.MaxItemId = 2
        Me.rcManifests.Name = "rcManifests"
        Me.rcManifests.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpManifests})
        Me.rcManifests.ShowToolbarCustomizeItem = False
        Me.rcManifests.StatusBar = Me.RibbonStatusBar
        Me.rcManifests.Toolbar.ShowCustomizeItem = False
        '
        'bbiPrint
        '
        resources.ApplyResources(Me.bbiPrint, "bbiPrint")
        Me.bbiPrint.Id = 0
        Me.bbiPrint.LargeGlyph = My.Resources.Resources.print_and_preview_label_32
        Me.bbiPrint.Name = "bbiPrint"
        '
        'bbiCancel
        '
        resources.ApplyResources(Me.bbiCancel, "bbiCancel")
        Me.bbiCancel.Id = 1
        Me.bbiCancel.LargeGlyph = My.Resources.Resources.Cancel
        Me.bbiCancel.Name = "bbiCancel"
        '
        'rpManifests
        '
        Me.rpManifests.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgManifests})
        Me.rpManifests.Name = "rpManifests"
        resources.ApplyResources(Me.rpManifests, "rpManifests")
        '
        'rpgManifests
        '
        Me.rpgManifests.ItemLinks.Add(Me.bbiPrint)
        Me.rpgManifests.ItemLinks.Add(Me.bbiCancel)
        Me.rpgManifests.Name = "rpgManifests"
        Me.rpgManifests.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgManifests, "rpgManifests")
        '
        'RibbonStatusBar
        '
        resources.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcManifests
        '
        'ClientPanel
        '
        resources.ApplyResources(Me.ClientPanel, "ClientPanel")
        Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ClientPanel.Controls.Add(Me.grdManifests)
        Me.ClientPanel.Name = "ClientPanel"
        '
        'grdManifests
        '
        resources.ApplyResources(Me.grdManifests, "grdManifests")
        Me.grdManifests.EmbeddedNavigator.AccessibleDescription = resources.GetString("grdManifests.EmbeddedNavigator.AccessibleDescription")
        Me.grdManifests.EmbeddedNavigator.AccessibleName = resources.GetString("grdManifests.EmbeddedNavigator.AccessibleName")
        Me.grdManifests.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("grdManifests.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.grdManifests.EmbeddedNavigator.Anchor = CType(resources.GetObject("grdManifests.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.grdManifests.EmbeddedNavigator.BackgroundImage = CType(resources.GetObject("grdManifests.EmbeddedNavigator.BackgroundImage"), System.Drawing.Image)
        Me.grdManifests.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("grdManifests.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.grdManifests.EmbeddedNavigator.ImeMode = CType(resources.GetObject("grdManifests.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.grdManifests.EmbeddedNavigator.Margin = CType(resources.GetObject("grdManifests.EmbeddedNavigator.Margin"), System.Windows.Forms.Padding)
        Me.grdManifests.EmbeddedNavigator.MaximumSize = CType(resources.GetObject("grdManifests.EmbeddedNavigator.MaximumSize"), System.Drawing.Size)
        Me.grdManifests.EmbeddedNavigator.TextLocation = CType(resources.GetObject("grdManifests.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.grdManifests.EmbeddedNavigator.ToolTip = resources.GetString("grdManifests.EmbeddedNavigator.ToolTip")
        Me.grdManifests.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("grdManifests.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.grdManifests.EmbeddedNavigator.ToolTipTitle = resources.GetString("grdManifests.EmbeddedNavigator.ToolTipTitle")
        Me.grdManifests.MainView = Me.grdvManifests
        Me.grdManifests.Name = "grdManifests"
        Me.grdManifests.Tag = "1"
        Me.grdManifests.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvManifests})
        '
        'grdvManifests
        '
        resources.ApplyResources(Me.grdvManifests, "grdvManifests")
        Me.grdvManifests.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colManifestID, Me.colManifestName, Me.colDateTime, Me.colIsManifestToFile})
        Me.grdvManifests.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        Me.grdvManifests.GridControl = Me.grdManifests
        Me.grdvManifests.Name = "grdvManifests"
        Me.grdvManifests.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grdvManifests.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.grdvManifests.OptionsBehavior.Editable = False
        Me.grdvManifests.OptionsCustomization.AllowColumnMoving = False
        Me.grdvManifests.OptionsCustomization.AllowFilter = False
        Me.grdvManifests.OptionsCustomization.AllowGroup = False
        Me.grdvManifests.OptionsCustomization.AllowSort = False
        Me.grdvManifests.OptionsMenu.EnableColumnMenu = False
        Me.grdvManifests.OptionsMenu.EnableGroupPanelMenu = False
        Me.grdvManifests.OptionsView.ShowGroupPanel = False
        '
        'colManifestID
        '
        resources.ApplyResources(Me.colManifestID, "colManifestID")
        Me.colManifestID.FieldName = "ID"
        Me.colManifestID.Name = "colManifestID"
        '
        'colManifestName
        '
        resources.ApplyResources(Me.colManifestName, "colManifestName")
        Me.colManifestName.FieldName = "Name"
        Me.colManifestName.Name = "colManifestName"
        '
        'colDateTime
        '
        resources.ApplyResources(Me.colDateTime, "colDateTime")
        Me.colDateTime.FieldName = "TS"
        Me.colDateTime.Name = "colDateTime"
        '
        'colIsManifestToFile
        '
        resources.ApplyResources(Me.colIsManifestToFile, "colIsManifestToFile")
        Me.colIsManifestToFile.FieldName = "IsManifestToFile"
        Me.colIsManifestToFile.Name = "colIsManifestToFile"
        '
        'frmManifests
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcManifests)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmManifests"
        Me.Ribbon = Me.rcManifests
        Me.ShowInTaskbar = False
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.rcManifests, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.grdManifests, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvManifests, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rcManifests As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpManifests As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgManifests As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents bbiPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents grdManifests As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdvManifests As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colManifestID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colManifestName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDateTime As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIsManifestToFile As DevExpress.XtraGrid.Columns.GridColumn
End Class
