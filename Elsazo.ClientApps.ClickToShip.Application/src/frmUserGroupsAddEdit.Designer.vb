<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserGroupsAddEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUserGroupsAddEdit))
        Me.rcUserControl = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiSave = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.rpSave = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgUserGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.gcGroupInformation = New DevExpress.XtraEditors.GroupControl()
        Me.tlpFields = New System.Windows.Forms.TableLayoutPanel()
        Me.lblGroupName = New System.Windows.Forms.Label()
        Me.txtGroupName = New System.Windows.Forms.TextBox()
        Me.txtGroupDescription = New System.Windows.Forms.TextBox()
        Me.lblGroupDescription = New System.Windows.Forms.Label()
        Me.tlpPermissions = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpModulesUsers = New System.Windows.Forms.TableLayoutPanel()
        Me.gcUsers = New DevExpress.XtraEditors.GroupControl()
        Me.lbUsers = New System.Windows.Forms.ListBox()
        Me.gcModules = New DevExpress.XtraEditors.GroupControl()
        Me.lstModules = New System.Windows.Forms.ListBox()
        Me.tlpPermissions2 = New System.Windows.Forms.TableLayoutPanel()
        Me.gcPermissions = New DevExpress.XtraEditors.GroupControl()
        Me.tlpPermissionsSelection = New System.Windows.Forms.TableLayoutPanel()
        Me.grdPermissions = New DevExpress.XtraGrid.GridControl()
        Me.grdvPermissions = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colPermission = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGrant = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tlpOptions = New System.Windows.Forms.TableLayoutPanel()
        Me.rbSelectAll = New System.Windows.Forms.RadioButton()
        Me.rbClearAll = New System.Windows.Forms.RadioButton()
        Me.ValidationProvider1 = New Elsazo.ClientApps.Lib.Framework.Presentation.ValidationProvider()
        CType(Me.rcUserControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.gcGroupInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcGroupInformation.SuspendLayout()
        Me.tlpFields.SuspendLayout()
        Me.tlpPermissions.SuspendLayout()
        Me.tlpModulesUsers.SuspendLayout()
        CType(Me.gcUsers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcUsers.SuspendLayout()
        CType(Me.gcModules, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcModules.SuspendLayout()
        Me.tlpPermissions2.SuspendLayout()
        CType(Me.gcPermissions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcPermissions.SuspendLayout()
        Me.tlpPermissionsSelection.SuspendLayout()
        CType(Me.grdPermissions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvPermissions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpOptions.SuspendLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcUserControl
        '
        resources.ApplyResources(Me.rcUserControl, "rcUserControl")
        Me.rcUserControl.ApplicationIcon = My.Resources.Resources.manage_security_32
        '
        '
        '
        Me.rcUserControl.ExpandCollapseItem.Id = 0
        Me.rcUserControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcUserControl.ExpandCollapseItem, Me.bbiSave, Me.bbiCancel})
        Me.rcUserControl.MaxItemId = 2
        Me.rcUserControl.Name = "rcUserControl"
        Me.rcUserControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpSave})
        Me.rcUserControl.ShowToolbarCustomizeItem = False
        Me.rcUserControl.StatusBar = Me.RibbonStatusBar
        Me.rcUserControl.Toolbar.ShowCustomizeItem = False
        '
        'bbiSave
        '
        resources.ApplyResources(Me.bbiSave, "bbiSave")
        Me.bbiSave.Id = 0
        Me.bbiSave.LargeGlyph = My.Resources.Resources.save_32
        Me.bbiSave.Name = "bbiSave"
        '
        'bbiCancel
        '
        resources.ApplyResources(Me.bbiCancel, "bbiCancel")
        Me.bbiCancel.Id = 1
        Me.bbiCancel.LargeGlyph = My.Resources.Resources.Cancel
        Me.bbiCancel.Name = "bbiCancel"
        '
        'rpSave
        '
        Me.rpSave.Appearance.Options.UseTextOptions = True
        Me.rpSave.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.None
        Me.rpSave.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgUserGroup})
        Me.rpSave.Name = "rpSave"
        resources.ApplyResources(Me.rpSave, "rpSave")
        '
        'rpgUserGroup
        '
        Me.rpgUserGroup.ItemLinks.Add(Me.bbiSave)
        Me.rpgUserGroup.ItemLinks.Add(Me.bbiCancel)
        Me.rpgUserGroup.Name = "rpgUserGroup"
        Me.rpgUserGroup.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgUserGroup, "rpgUserGroup")
        '
        'RibbonStatusBar
        '
        resources.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcUserControl
        '
        'ClientPanel
        '
        Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ClientPanel.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.ClientPanel, "ClientPanel")
        Me.ClientPanel.Name = "ClientPanel"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.gcGroupInformation, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.tlpPermissions, 0, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'gcGroupInformation
        '
        Me.gcGroupInformation.Controls.Add(Me.tlpFields)
        resources.ApplyResources(Me.gcGroupInformation, "gcGroupInformation")
        Me.gcGroupInformation.Name = "gcGroupInformation"
        '
        'tlpFields
        '
        resources.ApplyResources(Me.tlpFields, "tlpFields")
        Me.tlpFields.Controls.Add(Me.lblGroupName, 0, 0)
        Me.tlpFields.Controls.Add(Me.txtGroupName, 1, 0)
        Me.tlpFields.Controls.Add(Me.txtGroupDescription, 1, 1)
        Me.tlpFields.Controls.Add(Me.lblGroupDescription, 0, 1)
        Me.tlpFields.Name = "tlpFields"
        '
        'lblGroupName
        '
        resources.ApplyResources(Me.lblGroupName, "lblGroupName")
        Me.lblGroupName.BackColor = System.Drawing.Color.Transparent
        Me.lblGroupName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGroupName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGroupName.Name = "lblGroupName"
        '
        'txtGroupName
        '
        resources.ApplyResources(Me.txtGroupName, "txtGroupName")
        Me.txtGroupName.Name = "txtGroupName"
        Me.txtGroupName.Tag = "1"
        '
        'txtGroupDescription
        '
        resources.ApplyResources(Me.txtGroupDescription, "txtGroupDescription")
        Me.txtGroupDescription.Name = "txtGroupDescription"
        Me.txtGroupDescription.Tag = ""
        '
        'lblGroupDescription
        '
        resources.ApplyResources(Me.lblGroupDescription, "lblGroupDescription")
        Me.lblGroupDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblGroupDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGroupDescription.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGroupDescription.Name = "lblGroupDescription"
        '
        'tlpPermissions
        '
        resources.ApplyResources(Me.tlpPermissions, "tlpPermissions")
        Me.tlpPermissions.Controls.Add(Me.tlpModulesUsers, 0, 0)
        Me.tlpPermissions.Controls.Add(Me.tlpPermissions2, 1, 0)
        Me.tlpPermissions.Name = "tlpPermissions"
        '
        'tlpModulesUsers
        '
        resources.ApplyResources(Me.tlpModulesUsers, "tlpModulesUsers")
        Me.tlpModulesUsers.Controls.Add(Me.gcUsers, 0, 1)
        Me.tlpModulesUsers.Controls.Add(Me.gcModules, 0, 0)
        Me.tlpModulesUsers.Name = "tlpModulesUsers"
        '
        'gcUsers
        '
        Me.gcUsers.Controls.Add(Me.lbUsers)
        resources.ApplyResources(Me.gcUsers, "gcUsers")
        Me.gcUsers.Name = "gcUsers"
        '
        'lbUsers
        '
        resources.ApplyResources(Me.lbUsers, "lbUsers")
        Me.lbUsers.FormattingEnabled = True
        Me.lbUsers.Name = "lbUsers"
        '
        'gcModules
        '
        Me.gcModules.Controls.Add(Me.lstModules)
        resources.ApplyResources(Me.gcModules, "gcModules")
        Me.gcModules.Name = "gcModules"
        '
        'lstModules
        '
        resources.ApplyResources(Me.lstModules, "lstModules")
        Me.lstModules.FormattingEnabled = True
        Me.lstModules.Name = "lstModules"
        '
        'tlpPermissions2
        '
        resources.ApplyResources(Me.tlpPermissions2, "tlpPermissions2")
        Me.tlpPermissions2.Controls.Add(Me.gcPermissions, 0, 0)
        Me.tlpPermissions2.Name = "tlpPermissions2"
        '
        'gcPermissions
        '
        Me.gcPermissions.Controls.Add(Me.tlpPermissionsSelection)
        resources.ApplyResources(Me.gcPermissions, "gcPermissions")
        Me.gcPermissions.Name = "gcPermissions"
        '
        'tlpPermissionsSelection
        '
        resources.ApplyResources(Me.tlpPermissionsSelection, "tlpPermissionsSelection")
        Me.tlpPermissionsSelection.Controls.Add(Me.grdPermissions, 0, 0)
        Me.tlpPermissionsSelection.Controls.Add(Me.tlpOptions, 0, 1)
        Me.tlpPermissionsSelection.Name = "tlpPermissionsSelection"
        '
        'grdPermissions
        '
        resources.ApplyResources(Me.grdPermissions, "grdPermissions")
        Me.grdPermissions.EmbeddedNavigator.Margin = CType(resources.GetObject("grdPermissions.EmbeddedNavigator.Margin"), System.Windows.Forms.Padding)
        Me.grdPermissions.MainView = Me.grdvPermissions
        Me.grdPermissions.Name = "grdPermissions"
        Me.grdPermissions.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvPermissions, Me.GridView2})
        '
        'grdvPermissions
        '
        Me.grdvPermissions.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colPermission, Me.colGrant})
        Me.grdvPermissions.GridControl = Me.grdPermissions
        Me.grdvPermissions.Name = "grdvPermissions"
        Me.grdvPermissions.OptionsCustomization.AllowColumnMoving = False
        Me.grdvPermissions.OptionsCustomization.AllowFilter = False
        Me.grdvPermissions.OptionsCustomization.AllowGroup = False
        Me.grdvPermissions.OptionsFilter.AllowFilterEditor = False
        Me.grdvPermissions.OptionsSelection.MultiSelect = True
        Me.grdvPermissions.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        Me.grdvPermissions.OptionsView.ShowGroupPanel = False
        resources.ApplyResources(Me.grdvPermissions, "grdvPermissions")
        '
        'colPermission
        '
        resources.ApplyResources(Me.colPermission, "colPermission")
        Me.colPermission.FieldName = "Text"
        Me.colPermission.Name = "colPermission"
        Me.colPermission.OptionsColumn.AllowEdit = False
        '
        'colGrant
        '
        resources.ApplyResources(Me.colGrant, "colGrant")
        Me.colGrant.FieldName = "Checked"
        Me.colGrant.Name = "colGrant"
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.grdPermissions
        Me.GridView2.Name = "GridView2"
        '
        'tlpOptions
        '
        resources.ApplyResources(Me.tlpOptions, "tlpOptions")
        Me.tlpOptions.Controls.Add(Me.rbSelectAll, 0, 0)
        Me.tlpOptions.Controls.Add(Me.rbClearAll, 1, 0)
        Me.tlpOptions.Name = "tlpOptions"
        '
        'rbSelectAll
        '
        resources.ApplyResources(Me.rbSelectAll, "rbSelectAll")
        Me.rbSelectAll.Name = "rbSelectAll"
        Me.rbSelectAll.TabStop = True
        Me.rbSelectAll.UseVisualStyleBackColor = True
        '
        'rbClearAll
        '
        resources.ApplyResources(Me.rbClearAll, "rbClearAll")
        Me.rbClearAll.Name = "rbClearAll"
        Me.rbClearAll.TabStop = True
        Me.rbClearAll.UseVisualStyleBackColor = True
        '
        'ValidationProvider1
        '
        Me.ValidationProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ValidationProvider1.ContainerControl = Me
        '
        'frmUserGroupsAddEdit
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcUserControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUserGroupsAddEdit"
        Me.Ribbon = Me.rcUserControl
        Me.ShowInTaskbar = False
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.rcUserControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.gcGroupInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcGroupInformation.ResumeLayout(False)
        Me.tlpFields.ResumeLayout(False)
        Me.tlpFields.PerformLayout()
        Me.tlpPermissions.ResumeLayout(False)
        Me.tlpModulesUsers.ResumeLayout(False)
        CType(Me.gcUsers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcUsers.ResumeLayout(False)
        CType(Me.gcModules, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcModules.ResumeLayout(False)
        Me.tlpPermissions2.ResumeLayout(False)
        CType(Me.gcPermissions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcPermissions.ResumeLayout(False)
        Me.tlpPermissionsSelection.ResumeLayout(False)
        CType(Me.grdPermissions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvPermissions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpOptions.ResumeLayout(False)
        Me.tlpOptions.PerformLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rcUserControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpSave As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgUserGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpPermissions As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gcGroupInformation As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtGroupName As System.Windows.Forms.TextBox
    Private WithEvents lblGroupName As System.Windows.Forms.Label
    Friend WithEvents txtGroupDescription As System.Windows.Forms.TextBox
    Private WithEvents lblGroupDescription As System.Windows.Forms.Label
    Friend WithEvents bbiSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ValidationProvider1 As Elsazo.ClientApps.Lib.Framework.Presentation.ValidationProvider
    Friend WithEvents tlpModulesUsers As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gcUsers As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lbUsers As System.Windows.Forms.ListBox
    Friend WithEvents gcModules As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lstModules As System.Windows.Forms.ListBox
    Friend WithEvents tlpPermissions2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gcPermissions As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tlpPermissionsSelection As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grdPermissions As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdvPermissions As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colPermission As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGrant As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tlpOptions As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rbSelectAll As System.Windows.Forms.RadioButton
    Friend WithEvents rbClearAll As System.Windows.Forms.RadioButton
    Friend WithEvents tlpFields As System.Windows.Forms.TableLayoutPanel
End Class
