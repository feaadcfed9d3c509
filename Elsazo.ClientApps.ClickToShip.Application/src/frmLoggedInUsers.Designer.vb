<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoggedInUsers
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLoggedInUsers))
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.rcLoggedInUsers = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.rpLoggedInUsers = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgLoggedInUsers = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        Me.grdLoggedInUsers = New DevExpress.XtraGrid.GridControl()
        Me.grdvLoggedInUsers = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colUserName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMachineName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIPAddress = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.rcLoggedInUsers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.grdLoggedInUsers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvLoggedInUsers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcLoggedInUsers
        '
        resources.ApplyResources(Me.rcLoggedInUsers, "rcLoggedInUsers")
        Me.rcLoggedInUsers.ApplicationIcon = My.Resources.Resources.manage_accounts_32
        Me.rcLoggedInUsers.ExpandCollapseItem.Id = 0
        Me.rcLoggedInUsers.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcLoggedInUsers.ExpandCollapseItem, Me.bbiCancel})
        Me.rcLoggedInUsers.MaxItemId = 1
        Me.rcLoggedInUsers.Name = "rcLoggedInUsers"
        Me.rcLoggedInUsers.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpLoggedInUsers})
        Me.rcLoggedInUsers.ShowToolbarCustomizeItem = False
        Me.rcLoggedInUsers.StatusBar = Me.RibbonStatusBar
        Me.rcLoggedInUsers.Toolbar.ShowCustomizeItem = False
        '
        'bbiCancel
        '
        resources.ApplyResources(Me.bbiCancel, "bbiCancel")
        Me.bbiCancel.Glyph = My.Resources.Resources.Cancel
        Me.bbiCancel.Id = 0
        Me.bbiCancel.LargeGlyph = My.Resources.Resources.Cancel
        Me.bbiCancel.Name = "bbiCancel"
        Me.bbiCancel.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'rpLoggedInUsers
        '
        Me.rpLoggedInUsers.Appearance.Options.UseTextOptions = True
        Me.rpLoggedInUsers.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.None
        Me.rpLoggedInUsers.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.rpLoggedInUsers.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgLoggedInUsers})
        Me.rpLoggedInUsers.Name = "rpLoggedInUsers"
        resources.ApplyResources(Me.rpLoggedInUsers, "rpLoggedInUsers")
        '
        'rpgLoggedInUsers
        '
        Me.rpgLoggedInUsers.AllowTextClipping = False
        Me.rpgLoggedInUsers.ItemLinks.Add(Me.bbiCancel)
        Me.rpgLoggedInUsers.Name = "rpgLoggedInUsers"
        Me.rpgLoggedInUsers.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgLoggedInUsers, "rpgLoggedInUsers")
        '
        'RibbonStatusBar
        '
        resources.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcLoggedInUsers
        '
        'ClientPanel
        '
        Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ClientPanel.Controls.Add(Me.grdLoggedInUsers)
        resources.ApplyResources(Me.ClientPanel, "ClientPanel")
        Me.ClientPanel.Name = "ClientPanel"
        '
        'grdLoggedInUsers
        '
        resources.ApplyResources(Me.grdLoggedInUsers, "grdLoggedInUsers")
        '
        'grdLoggedInUsers.EmbeddedNavigator
        '
        Me.grdLoggedInUsers.EmbeddedNavigator.Margin = CType(resources.GetObject("grdLoggedInUsers.EmbeddedNavigator.Margin"), System.Windows.Forms.Padding)
        GridLevelNode1.RelationName = "Waybills"
        Me.grdLoggedInUsers.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.grdLoggedInUsers.MainView = Me.grdvLoggedInUsers
        Me.grdLoggedInUsers.Name = "grdLoggedInUsers"
        Me.grdLoggedInUsers.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvLoggedInUsers})
        '
        'grdvLoggedInUsers
        '
        Me.grdvLoggedInUsers.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colUserName, Me.colMachineName, Me.colIPAddress})
        Me.grdvLoggedInUsers.GridControl = Me.grdLoggedInUsers
        Me.grdvLoggedInUsers.Name = "grdvLoggedInUsers"
        Me.grdvLoggedInUsers.OptionsCustomization.AllowColumnMoving = False
        Me.grdvLoggedInUsers.OptionsCustomization.AllowFilter = False
        Me.grdvLoggedInUsers.OptionsCustomization.AllowGroup = False
        Me.grdvLoggedInUsers.OptionsFilter.AllowFilterEditor = False
        Me.grdvLoggedInUsers.OptionsView.ShowGroupPanel = False
        '
        'colUserName
        '
        resources.ApplyResources(Me.colUserName, "colUserName")
        Me.colUserName.FieldName = "UserName"
        Me.colUserName.Name = "colUserName"
        Me.colUserName.OptionsColumn.AllowEdit = False
        '
        'colMachineName
        '
        resources.ApplyResources(Me.colMachineName, "colMachineName")
        Me.colMachineName.FieldName = "MachineName"
        Me.colMachineName.Name = "colMachineName"
        Me.colMachineName.OptionsColumn.AllowEdit = False
        '
        'colIPAddress
        '
        resources.ApplyResources(Me.colIPAddress, "colIPAddress")
        Me.colIPAddress.FieldName = "IPAddress"
        Me.colIPAddress.Name = "colIPAddress"
        '
        'frmLoggedInUsers
        '
        Me.Appearance.Options.UseTextOptions = True
        Me.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.None
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcLoggedInUsers)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLoggedInUsers"
        Me.Ribbon = Me.rcLoggedInUsers
        Me.ShowInTaskbar = False
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.rcLoggedInUsers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.grdLoggedInUsers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvLoggedInUsers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rcLoggedInUsers As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpLoggedInUsers As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgLoggedInUsers As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents grdLoggedInUsers As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdvLoggedInUsers As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colUserName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMachineName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIPAddress As DevExpress.XtraGrid.Columns.GridColumn
End Class
