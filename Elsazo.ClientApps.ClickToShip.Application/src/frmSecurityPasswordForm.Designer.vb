<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSecurityPasswordForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSecurityPasswordForm))
        Me.rcSecuritySettings = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiOK = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.rpSave = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgSecuritySettingsProtection = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        Me.tlpFields = New System.Windows.Forms.TableLayoutPanel()
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.txtConfirmPassword = New System.Windows.Forms.TextBox()
        Me.lblConfirmPassword = New System.Windows.Forms.Label()
        Me.txtNewPassword = New System.Windows.Forms.TextBox()
        Me.lblOldPassword = New System.Windows.Forms.Label()
        Me.txtOldPassword = New System.Windows.Forms.TextBox()
        Me.lblNewPassword = New System.Windows.Forms.Label()
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.ValidationProvider1 = New Elsazo.ClientApps.Lib.Framework.Presentation.ValidationProvider()
        CType(Me.rcSecuritySettings, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        Me.tlpFields.SuspendLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcSecuritySettings
        '
        resources.ApplyResources(Me.rcSecuritySettings, "rcSecuritySettings")
        Me.rcSecuritySettings.ApplicationIcon = My.Resources.Resources.ChangePassword_Red
        Me.rcSecuritySettings.ExpandCollapseItem.Id = 0
        Me.rcSecuritySettings.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcSecuritySettings.ExpandCollapseItem, Me.bbiOK, Me.bbiCancel})
        Me.rcSecuritySettings.MaxItemId = 2
        Me.rcSecuritySettings.Name = "rcSecuritySettings"
        Me.rcSecuritySettings.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpSave})
        Me.rcSecuritySettings.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.rcSecuritySettings.ShowToolbarCustomizeItem = False
        Me.rcSecuritySettings.StatusBar = Me.RibbonStatusBar
        Me.rcSecuritySettings.Toolbar.ShowCustomizeItem = False
        '
        'bbiOK
        '
        resources.ApplyResources(Me.bbiOK, "bbiOK")
        Me.bbiOK.Id = 0
        Me.bbiOK.LargeGlyph = My.Resources.Resources.Ok_Red
        Me.bbiOK.Name = "bbiOK"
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
        Me.rpSave.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgSecuritySettingsProtection})
        Me.rpSave.Name = "rpSave"
        resources.ApplyResources(Me.rpSave, "rpSave")
        '
        'rpgSecuritySettingsProtection
        '
        Me.rpgSecuritySettingsProtection.ItemLinks.Add(Me.bbiOK)
        Me.rpgSecuritySettingsProtection.ItemLinks.Add(Me.bbiCancel)
        Me.rpgSecuritySettingsProtection.Name = "rpgSecuritySettingsProtection"
        Me.rpgSecuritySettingsProtection.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgSecuritySettingsProtection, "rpgSecuritySettingsProtection")
        '
        'RibbonStatusBar
        '
        resources.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcSecuritySettings
        '
        'ClientPanel
        '
        Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ClientPanel.Controls.Add(Me.tlpFields)
        resources.ApplyResources(Me.ClientPanel, "ClientPanel")
        Me.ClientPanel.Name = "ClientPanel"
        '
        'tlpFields
        '
        resources.ApplyResources(Me.tlpFields, "tlpFields")
        Me.tlpFields.Controls.Add(Me.lblUserName, 0, 0)
        Me.tlpFields.Controls.Add(Me.txtConfirmPassword, 1, 3)
        Me.tlpFields.Controls.Add(Me.lblConfirmPassword, 0, 3)
        Me.tlpFields.Controls.Add(Me.txtNewPassword, 1, 2)
        Me.tlpFields.Controls.Add(Me.lblOldPassword, 0, 1)
        Me.tlpFields.Controls.Add(Me.txtOldPassword, 1, 1)
        Me.tlpFields.Controls.Add(Me.lblNewPassword, 0, 2)
        Me.tlpFields.Controls.Add(Me.txtUserName, 1, 0)
        Me.tlpFields.Name = "tlpFields"
        '
        'lblUserName
        '
        resources.ApplyResources(Me.lblUserName, "lblUserName")
        Me.lblUserName.BackColor = System.Drawing.Color.Transparent
        Me.lblUserName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUserName.Name = "lblUserName"
        '
        'txtConfirmPassword
        '
        resources.ApplyResources(Me.txtConfirmPassword, "txtConfirmPassword")
        Me.txtConfirmPassword.Name = "txtConfirmPassword"
        Me.txtConfirmPassword.Tag = "1"
        '
        'lblConfirmPassword
        '
        resources.ApplyResources(Me.lblConfirmPassword, "lblConfirmPassword")
        Me.lblConfirmPassword.BackColor = System.Drawing.Color.Transparent
        Me.lblConfirmPassword.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblConfirmPassword.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConfirmPassword.Name = "lblConfirmPassword"
        '
        'txtNewPassword
        '
        resources.ApplyResources(Me.txtNewPassword, "txtNewPassword")
        Me.txtNewPassword.Name = "txtNewPassword"
        Me.txtNewPassword.Tag = "1"
        '
        'lblOldPassword
        '
        resources.ApplyResources(Me.lblOldPassword, "lblOldPassword")
        Me.lblOldPassword.BackColor = System.Drawing.Color.Transparent
        Me.lblOldPassword.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOldPassword.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOldPassword.Name = "lblOldPassword"
        '
        'txtOldPassword
        '
        resources.ApplyResources(Me.txtOldPassword, "txtOldPassword")
        Me.txtOldPassword.Name = "txtOldPassword"
        Me.txtOldPassword.Tag = "1"
        '
        'lblNewPassword
        '
        resources.ApplyResources(Me.lblNewPassword, "lblNewPassword")
        Me.lblNewPassword.BackColor = System.Drawing.Color.Transparent
        Me.lblNewPassword.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNewPassword.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNewPassword.Name = "lblNewPassword"
        '
        'txtUserName
        '
        resources.ApplyResources(Me.txtUserName, "txtUserName")
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Tag = "1"
        '
        'ValidationProvider1
        '
        Me.ValidationProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ValidationProvider1.ContainerControl = Me
        '
        'frmSecurityPasswordForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcSecuritySettings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSecurityPasswordForm"
        Me.Ribbon = Me.rcSecuritySettings
        Me.ShowInTaskbar = False
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.rcSecuritySettings, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.tlpFields.ResumeLayout(False)
        Me.tlpFields.PerformLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rcSecuritySettings As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpSave As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgSecuritySettingsProtection As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents bbiOK As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents txtOldPassword As System.Windows.Forms.TextBox
    Private WithEvents lblOldPassword As System.Windows.Forms.Label
    Friend WithEvents ValidationProvider1 As Elsazo.ClientApps.Lib.Framework.Presentation.ValidationProvider
    Private WithEvents lblUserName As System.Windows.Forms.Label
    Private WithEvents lblConfirmPassword As System.Windows.Forms.Label
    Private WithEvents lblNewPassword As System.Windows.Forms.Label
    Friend WithEvents txtConfirmPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtNewPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents tlpFields As System.Windows.Forms.TableLayoutPanel
End Class
