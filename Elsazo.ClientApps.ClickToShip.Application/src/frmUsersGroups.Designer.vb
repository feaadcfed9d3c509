<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsersGroups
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUsersGroups))
        Me.rcSecuritySettings = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiAddUser = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEditUser = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDeleteUser = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancelUser = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAddGroup = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEditGroup = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDeleteGroup = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancelGroup = New DevExpress.XtraBars.BarButtonItem()
        Me.rpUsers = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgUsers = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpGroups = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgGroups = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        Me.grdGroups = New DevExpress.XtraGrid.GridControl()
        Me.grdvGroups = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colGroupName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGroupDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grdUsers = New DevExpress.XtraGrid.GridControl()
        Me.grdvUsers = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLoginName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colUserGroupName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colActive = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.rcSecuritySettings, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.grdGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdUsers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvUsers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcSecuritySettings
        '
        resources.ApplyResources(Me.rcSecuritySettings, "rcSecuritySettings")
        Me.rcSecuritySettings.ApplicationIcon = Global.Elsazo.ClientApps.ClickToShip.Application.My.Resources.Resources.manage_security_32
        Me.rcSecuritySettings.ExpandCollapseItem.Id = 0
        Me.rcSecuritySettings.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcSecuritySettings.ExpandCollapseItem, Me.bbiAddUser, Me.bbiEditUser, Me.bbiDeleteUser, Me.bbiCancelUser, Me.bbiAddGroup, Me.bbiEditGroup, Me.bbiDeleteGroup, Me.bbiCancelGroup})
        Me.rcSecuritySettings.MaxItemId = 8
        Me.rcSecuritySettings.Name = "rcSecuritySettings"
        Me.rcSecuritySettings.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpUsers, Me.rpGroups})
        Me.rcSecuritySettings.ShowToolbarCustomizeItem = False
        Me.rcSecuritySettings.StatusBar = Me.RibbonStatusBar
        Me.rcSecuritySettings.Toolbar.ShowCustomizeItem = False
        '
        'bbiAddUser
        '
        resources.ApplyResources(Me.bbiAddUser, "bbiAddUser")
        Me.bbiAddUser.Id = 0
        Me.bbiAddUser.LargeGlyph = Global.Elsazo.ClientApps.ClickToShip.Application.My.Resources.Resources.Add_User
        Me.bbiAddUser.Name = "bbiAddUser"
        '
        'bbiEditUser
        '
        resources.ApplyResources(Me.bbiEditUser, "bbiEditUser")
        Me.bbiEditUser.Id = 1
        Me.bbiEditUser.LargeGlyph = Global.Elsazo.ClientApps.ClickToShip.Application.My.Resources.Resources.User_Edit
        Me.bbiEditUser.Name = "bbiEditUser"
        '
        'bbiDeleteUser
        '
        resources.ApplyResources(Me.bbiDeleteUser, "bbiDeleteUser")
        Me.bbiDeleteUser.Id = 2
        Me.bbiDeleteUser.LargeGlyph = Global.Elsazo.ClientApps.ClickToShip.Application.My.Resources.Resources.Delete_User
        Me.bbiDeleteUser.Name = "bbiDeleteUser"
        '
        'bbiCancelUser
        '
        resources.ApplyResources(Me.bbiCancelUser, "bbiCancelUser")
        Me.bbiCancelUser.Id = 3
        Me.bbiCancelUser.LargeGlyph = Global.Elsazo.ClientApps.ClickToShip.Application.My.Resources.Resources.Cancel
        Me.bbiCancelUser.Name = "bbiCancelUser"
        '
        'bbiAddGroup
        '
        resources.ApplyResources(Me.bbiAddGroup, "bbiAddGroup")
        Me.bbiAddGroup.Id = 4
        Me.bbiAddGroup.LargeGlyph = Global.Elsazo.ClientApps.ClickToShip.Application.My.Resources.Resources.Add_Groups
        Me.bbiAddGroup.Name = "bbiAddGroup"
        '
        'bbiEditGroup
        '
        resources.ApplyResources(Me.bbiEditGroup, "bbiEditGroup")
        Me.bbiEditGroup.Id = 5
        Me.bbiEditGroup.LargeGlyph = Global.Elsazo.ClientApps.ClickToShip.Application.My.Resources.Resources.Edit_Groups
        Me.bbiEditGroup.Name = "bbiEditGroup"
        '
        'bbiDeleteGroup
        '
        resources.ApplyResources(Me.bbiDeleteGroup, "bbiDeleteGroup")
        Me.bbiDeleteGroup.Id = 6
        Me.bbiDeleteGroup.LargeGlyph = Global.Elsazo.ClientApps.ClickToShip.Application.My.Resources.Resources.Delete_Groups
        Me.bbiDeleteGroup.Name = "bbiDeleteGroup"
        '
        'bbiCancelGroup
        '
        resources.ApplyResources(Me.bbiCancelGroup, "bbiCancelGroup")
        Me.bbiCancelGroup.Id = 7
        Me.bbiCancelGroup.LargeGlyph = Global.Elsazo.ClientApps.ClickToShip.Application.My.Resources.Resources.Cancel
        Me.bbiCancelGroup.Name = "bbiCancelGroup"
        '
        'rpUsers
        '
        Me.rpUsers.Appearance.GradientMode = CType(resources.GetObject("rpUsers.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.rpUsers.Appearance.Image = CType(resources.GetObject("rpUsers.Appearance.Image"), System.Drawing.Image)
        Me.rpUsers.Appearance.Options.UseTextOptions = True
        Me.rpUsers.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.None
        Me.rpUsers.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgUsers})
        Me.rpUsers.Name = "rpUsers"
        resources.ApplyResources(Me.rpUsers, "rpUsers")
        '
        'rpgUsers
        '
        Me.rpgUsers.ItemLinks.Add(Me.bbiAddUser)
        Me.rpgUsers.ItemLinks.Add(Me.bbiEditUser)
        Me.rpgUsers.ItemLinks.Add(Me.bbiDeleteUser)
        Me.rpgUsers.ItemLinks.Add(Me.bbiCancelUser)
        Me.rpgUsers.Name = "rpgUsers"
        Me.rpgUsers.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgUsers, "rpgUsers")
        '
        'rpGroups
        '
        Me.rpGroups.Appearance.GradientMode = CType(resources.GetObject("rpGroups.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.rpGroups.Appearance.Image = CType(resources.GetObject("rpGroups.Appearance.Image"), System.Drawing.Image)
        Me.rpGroups.Appearance.Options.UseTextOptions = True
        Me.rpGroups.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.None
        Me.rpGroups.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgGroups})
        Me.rpGroups.Name = "rpGroups"
        resources.ApplyResources(Me.rpGroups, "rpGroups")
        '
        'rpgGroups
        '
        Me.rpgGroups.ItemLinks.Add(Me.bbiAddGroup)
        Me.rpgGroups.ItemLinks.Add(Me.bbiEditGroup)
        Me.rpgGroups.ItemLinks.Add(Me.bbiDeleteGroup)
        Me.rpgGroups.ItemLinks.Add(Me.bbiCancelGroup)
        Me.rpgGroups.Name = "rpgGroups"
        Me.rpgGroups.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgGroups, "rpgGroups")
        '
        'RibbonStatusBar
        '
        resources.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcSecuritySettings
        '
        'ClientPanel
        '
        resources.ApplyResources(Me.ClientPanel, "ClientPanel")
        Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ClientPanel.Controls.Add(Me.grdGroups)
        Me.ClientPanel.Controls.Add(Me.grdUsers)
        Me.ClientPanel.Name = "ClientPanel"
        '
        'grdGroups
        '
        resources.ApplyResources(Me.grdGroups, "grdGroups")
        '
        '
        '
        Me.grdGroups.EmbeddedNavigator.AccessibleDescription = resources.GetString("grdGroups.EmbeddedNavigator.AccessibleDescription")
        Me.grdGroups.EmbeddedNavigator.AccessibleName = resources.GetString("grdGroups.EmbeddedNavigator.AccessibleName")
        Me.grdGroups.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("grdGroups.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.grdGroups.EmbeddedNavigator.Anchor = CType(resources.GetObject("grdGroups.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.grdGroups.EmbeddedNavigator.BackgroundImage = CType(resources.GetObject("grdGroups.EmbeddedNavigator.BackgroundImage"), System.Drawing.Image)
        Me.grdGroups.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("grdGroups.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.grdGroups.EmbeddedNavigator.ImeMode = CType(resources.GetObject("grdGroups.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.grdGroups.EmbeddedNavigator.Margin = CType(resources.GetObject("grdGroups.EmbeddedNavigator.Margin"), System.Windows.Forms.Padding)
        Me.grdGroups.EmbeddedNavigator.MaximumSize = CType(resources.GetObject("grdGroups.EmbeddedNavigator.MaximumSize"), System.Drawing.Size)
        Me.grdGroups.EmbeddedNavigator.TextLocation = CType(resources.GetObject("grdGroups.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.grdGroups.EmbeddedNavigator.ToolTip = resources.GetString("grdGroups.EmbeddedNavigator.ToolTip")
        Me.grdGroups.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("grdGroups.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.grdGroups.EmbeddedNavigator.ToolTipTitle = resources.GetString("grdGroups.EmbeddedNavigator.ToolTipTitle")
        Me.grdGroups.MainView = Me.grdvGroups
        Me.grdGroups.Name = "grdGroups"
        Me.grdGroups.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvGroups, Me.GridView3})
        '
        'grdvGroups
        '
        resources.ApplyResources(Me.grdvGroups, "grdvGroups")
        Me.grdvGroups.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colGroupName, Me.colGroupDescription})
        Me.grdvGroups.GridControl = Me.grdGroups
        Me.grdvGroups.Name = "grdvGroups"
        Me.grdvGroups.OptionsBehavior.Editable = False
        Me.grdvGroups.OptionsCustomization.AllowColumnMoving = False
        Me.grdvGroups.OptionsCustomization.AllowFilter = False
        Me.grdvGroups.OptionsCustomization.AllowGroup = False
        Me.grdvGroups.OptionsFilter.AllowFilterEditor = False
        Me.grdvGroups.OptionsView.ShowGroupPanel = False
        '
        'colGroupName
        '
        resources.ApplyResources(Me.colGroupName, "colGroupName")
        Me.colGroupName.FieldName = "Group_Name"
        Me.colGroupName.Name = "colGroupName"
        Me.colGroupName.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem()})
        '
        'colGroupDescription
        '
        resources.ApplyResources(Me.colGroupDescription, "colGroupDescription")
        Me.colGroupDescription.FieldName = "Group_Description"
        Me.colGroupDescription.Name = "colGroupDescription"
        '
        'GridView3
        '
        resources.ApplyResources(Me.GridView3, "GridView3")
        Me.GridView3.GridControl = Me.grdGroups
        Me.GridView3.Name = "GridView3"
        '
        'grdUsers
        '
        resources.ApplyResources(Me.grdUsers, "grdUsers")
        '
        '
        '
        Me.grdUsers.EmbeddedNavigator.AccessibleDescription = resources.GetString("grdUsers.EmbeddedNavigator.AccessibleDescription")
        Me.grdUsers.EmbeddedNavigator.AccessibleName = resources.GetString("grdUsers.EmbeddedNavigator.AccessibleName")
        Me.grdUsers.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("grdUsers.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.grdUsers.EmbeddedNavigator.Anchor = CType(resources.GetObject("grdUsers.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.grdUsers.EmbeddedNavigator.BackgroundImage = CType(resources.GetObject("grdUsers.EmbeddedNavigator.BackgroundImage"), System.Drawing.Image)
        Me.grdUsers.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("grdUsers.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.grdUsers.EmbeddedNavigator.ImeMode = CType(resources.GetObject("grdUsers.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.grdUsers.EmbeddedNavigator.Margin = CType(resources.GetObject("grdUsers.EmbeddedNavigator.Margin"), System.Windows.Forms.Padding)
        Me.grdUsers.EmbeddedNavigator.MaximumSize = CType(resources.GetObject("grdUsers.EmbeddedNavigator.MaximumSize"), System.Drawing.Size)
        Me.grdUsers.EmbeddedNavigator.TextLocation = CType(resources.GetObject("grdUsers.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.grdUsers.EmbeddedNavigator.ToolTip = resources.GetString("grdUsers.EmbeddedNavigator.ToolTip")
        Me.grdUsers.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("grdUsers.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.grdUsers.EmbeddedNavigator.ToolTipTitle = resources.GetString("grdUsers.EmbeddedNavigator.ToolTipTitle")
        Me.grdUsers.MainView = Me.grdvUsers
        Me.grdUsers.Name = "grdUsers"
        Me.grdUsers.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvUsers, Me.GridView2})
        '
        'grdvUsers
        '
        resources.ApplyResources(Me.grdvUsers, "grdvUsers")
        Me.grdvUsers.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colName, Me.colLoginName, Me.colUserGroupName, Me.colActive})
        Me.grdvUsers.GridControl = Me.grdUsers
        Me.grdvUsers.Name = "grdvUsers"
        Me.grdvUsers.OptionsBehavior.Editable = False
        Me.grdvUsers.OptionsCustomization.AllowColumnMoving = False
        Me.grdvUsers.OptionsCustomization.AllowFilter = False
        Me.grdvUsers.OptionsCustomization.AllowGroup = False
        Me.grdvUsers.OptionsFilter.AllowFilterEditor = False
        Me.grdvUsers.OptionsView.ShowGroupPanel = False
        '
        'colName
        '
        resources.ApplyResources(Me.colName, "colName")
        Me.colName.FieldName = "User_Name"
        Me.colName.Name = "colName"
        '
        'colLoginName
        '
        resources.ApplyResources(Me.colLoginName, "colLoginName")
        Me.colLoginName.FieldName = "User_Login"
        Me.colLoginName.Name = "colLoginName"
        '
        'colUserGroupName
        '
        resources.ApplyResources(Me.colUserGroupName, "colUserGroupName")
        Me.colUserGroupName.FieldName = "GroupName"
        Me.colUserGroupName.Name = "colUserGroupName"
        '
        'colActive
        '
        resources.ApplyResources(Me.colActive, "colActive")
        Me.colActive.FieldName = "Active"
        Me.colActive.Name = "colActive"
        '
        'GridView2
        '
        resources.ApplyResources(Me.GridView2, "GridView2")
        Me.GridView2.GridControl = Me.grdUsers
        Me.GridView2.Name = "GridView2"
        '
        'frmUsersGroups
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcSecuritySettings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUsersGroups"
        Me.Ribbon = Me.rcSecuritySettings
        Me.ShowInTaskbar = False
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.rcSecuritySettings, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.grdGroups, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvGroups, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdUsers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvUsers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rcSecuritySettings As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpUsers As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgUsers As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents bbiAddUser As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEditUser As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDeleteUser As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCancelUser As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddGroup As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEditGroup As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDeleteGroup As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCancelGroup As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpGroups As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgGroups As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents grdUsers As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdvUsers As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLoginName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colActive As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grdGroups As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdvGroups As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colGroupName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGroupDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colUserGroupName As DevExpress.XtraGrid.Columns.GridColumn
End Class
