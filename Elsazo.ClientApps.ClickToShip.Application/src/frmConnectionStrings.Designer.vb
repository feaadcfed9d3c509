<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmConnectionStrings
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConnectionStrings))
        Me.rcConnectionStrings = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiSave = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiTest = New DevExpress.XtraBars.BarButtonItem()
        Me.rpSave = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgConnectionStrings = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        Me.tlpFields = New System.Windows.Forms.TableLayoutPanel()
        Me.gcConnectionOptions = New DevExpress.XtraEditors.GroupControl()
        Me.tlpConnection = New System.Windows.Forms.TableLayoutPanel()
        Me.chkUseSecureConnection = New System.Windows.Forms.CheckBox()
        Me.txtWebServiceURL = New System.Windows.Forms.TextBox()
        Me.lblServerName = New System.Windows.Forms.Label()
        Me.gcProxyServerSettings = New DevExpress.XtraEditors.GroupControl()
        Me.tlpProxy = New System.Windows.Forms.TableLayoutPanel()
        Me.rdNoProxy = New System.Windows.Forms.RadioButton()
        Me.rdUseMachineDefProxy = New System.Windows.Forms.RadioButton()
        Me.txtProxyServer = New System.Windows.Forms.TextBox()
        Me.rdDefineProxySettings = New System.Windows.Forms.RadioButton()
        Me.ValidationProvider1 = New Elsazo.ClientApps.Lib.Framework.Presentation.ValidationProvider()
        CType(Me.rcConnectionStrings, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        Me.tlpFields.SuspendLayout()
        CType(Me.gcConnectionOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcConnectionOptions.SuspendLayout()
        Me.tlpConnection.SuspendLayout()
        CType(Me.gcProxyServerSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcProxyServerSettings.SuspendLayout()
        Me.tlpProxy.SuspendLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcConnectionStrings
        '
        resources.ApplyResources(Me.rcConnectionStrings, "rcConnectionStrings")
        Me.rcConnectionStrings.ApplicationIcon = My.Resources.Resources.connection_settings_32
        '
        '
        '
        Me.rcConnectionStrings.ExpandCollapseItem.Id = 0
        Me.rcConnectionStrings.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcConnectionStrings.ExpandCollapseItem, Me.bbiSave, Me.bbiCancel, Me.bbiTest})
        Me.rcConnectionStrings.MaxItemId = 3
        Me.rcConnectionStrings.Name = "rcConnectionStrings"
        Me.rcConnectionStrings.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpSave})
        Me.rcConnectionStrings.ShowToolbarCustomizeItem = False
        Me.rcConnectionStrings.StatusBar = Me.RibbonStatusBar
        Me.rcConnectionStrings.Toolbar.ShowCustomizeItem = False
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
        'bbiTest
        '
        resources.ApplyResources(Me.bbiTest, "bbiTest")
        Me.bbiTest.Id = 2
        Me.bbiTest.LargeGlyph = My.Resources.Resources.Test
        Me.bbiTest.Name = "bbiTest"
        '
        'rpSave
        '
        Me.rpSave.Appearance.Options.UseTextOptions = True
        Me.rpSave.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.None
        Me.rpSave.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgConnectionStrings})
        Me.rpSave.Name = "rpSave"
        resources.ApplyResources(Me.rpSave, "rpSave")
        '
        'rpgConnectionStrings
        '
        Me.rpgConnectionStrings.ItemLinks.Add(Me.bbiSave)
        Me.rpgConnectionStrings.ItemLinks.Add(Me.bbiTest)
        Me.rpgConnectionStrings.ItemLinks.Add(Me.bbiCancel)
        Me.rpgConnectionStrings.Name = "rpgConnectionStrings"
        Me.rpgConnectionStrings.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgConnectionStrings, "rpgConnectionStrings")
        '
        'RibbonStatusBar
        '
        resources.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcConnectionStrings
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
        Me.tlpFields.Controls.Add(Me.gcConnectionOptions, 0, 0)
        Me.tlpFields.Controls.Add(Me.gcProxyServerSettings, 0, 1)
        Me.tlpFields.Name = "tlpFields"
        '
        'gcConnectionOptions
        '
        Me.gcConnectionOptions.Controls.Add(Me.tlpConnection)
        resources.ApplyResources(Me.gcConnectionOptions, "gcConnectionOptions")
        Me.gcConnectionOptions.Name = "gcConnectionOptions"
        '
        'tlpConnection
        '
        resources.ApplyResources(Me.tlpConnection, "tlpConnection")
        Me.tlpConnection.Controls.Add(Me.chkUseSecureConnection, 0, 0)
        Me.tlpConnection.Controls.Add(Me.txtWebServiceURL, 1, 1)
        Me.tlpConnection.Controls.Add(Me.lblServerName, 0, 1)
        Me.tlpConnection.Name = "tlpConnection"
        '
        'chkUseSecureConnection
        '
        resources.ApplyResources(Me.chkUseSecureConnection, "chkUseSecureConnection")
        Me.chkUseSecureConnection.BackColor = System.Drawing.Color.Transparent
        Me.tlpConnection.SetColumnSpan(Me.chkUseSecureConnection, 3)
        Me.chkUseSecureConnection.Name = "chkUseSecureConnection"
        Me.chkUseSecureConnection.UseVisualStyleBackColor = False
        '
        'txtWebServiceURL
        '
        Me.txtWebServiceURL.AcceptsReturn = True
        Me.txtWebServiceURL.BackColor = System.Drawing.SystemColors.Window
        Me.txtWebServiceURL.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtWebServiceURL, "txtWebServiceURL")
        Me.txtWebServiceURL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWebServiceURL.Name = "txtWebServiceURL"
        Me.txtWebServiceURL.Tag = "1"
        '
        'lblServerName
        '
        resources.ApplyResources(Me.lblServerName, "lblServerName")
        Me.lblServerName.BackColor = System.Drawing.Color.Transparent
        Me.lblServerName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblServerName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblServerName.Name = "lblServerName"
        '
        'gcProxyServerSettings
        '
        Me.gcProxyServerSettings.Controls.Add(Me.tlpProxy)
        resources.ApplyResources(Me.gcProxyServerSettings, "gcProxyServerSettings")
        Me.gcProxyServerSettings.Name = "gcProxyServerSettings"
        '
        'tlpProxy
        '
        resources.ApplyResources(Me.tlpProxy, "tlpProxy")
        Me.tlpProxy.Controls.Add(Me.rdNoProxy, 0, 0)
        Me.tlpProxy.Controls.Add(Me.rdUseMachineDefProxy, 0, 2)
        Me.tlpProxy.Controls.Add(Me.txtProxyServer, 1, 1)
        Me.tlpProxy.Controls.Add(Me.rdDefineProxySettings, 0, 1)
        Me.tlpProxy.Name = "tlpProxy"
        '
        'rdNoProxy
        '
        resources.ApplyResources(Me.rdNoProxy, "rdNoProxy")
        Me.tlpProxy.SetColumnSpan(Me.rdNoProxy, 2)
        Me.rdNoProxy.Name = "rdNoProxy"
        Me.rdNoProxy.TabStop = True
        Me.rdNoProxy.UseVisualStyleBackColor = True
        '
        'rdUseMachineDefProxy
        '
        resources.ApplyResources(Me.rdUseMachineDefProxy, "rdUseMachineDefProxy")
        Me.tlpProxy.SetColumnSpan(Me.rdUseMachineDefProxy, 2)
        Me.rdUseMachineDefProxy.Name = "rdUseMachineDefProxy"
        Me.rdUseMachineDefProxy.TabStop = True
        Me.rdUseMachineDefProxy.UseVisualStyleBackColor = True
        '
        'txtProxyServer
        '
        resources.ApplyResources(Me.txtProxyServer, "txtProxyServer")
        Me.txtProxyServer.Name = "txtProxyServer"
        '
        'rdDefineProxySettings
        '
        resources.ApplyResources(Me.rdDefineProxySettings, "rdDefineProxySettings")
        Me.rdDefineProxySettings.Name = "rdDefineProxySettings"
        Me.rdDefineProxySettings.TabStop = True
        Me.rdDefineProxySettings.UseVisualStyleBackColor = True
        '
        'ValidationProvider1
        '
        Me.ValidationProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ValidationProvider1.ContainerControl = Me
        '
        'frmConnectionStrings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcConnectionStrings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConnectionStrings"
        Me.Ribbon = Me.rcConnectionStrings
        Me.ShowInTaskbar = False
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.rcConnectionStrings, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.tlpFields.ResumeLayout(False)
        CType(Me.gcConnectionOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcConnectionOptions.ResumeLayout(False)
        Me.tlpConnection.ResumeLayout(False)
        Me.tlpConnection.PerformLayout()
        CType(Me.gcProxyServerSettings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcProxyServerSettings.ResumeLayout(False)
        Me.tlpProxy.ResumeLayout(False)
        Me.tlpProxy.PerformLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents rcConnectionStrings As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpSave As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgConnectionStrings As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents bbiSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiTest As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcConnectionOptions As DevExpress.XtraEditors.GroupControl
    Public WithEvents txtWebServiceURL As TextBox
    Public WithEvents lblServerName As Label
    Friend WithEvents chkUseSecureConnection As CheckBox
    Friend WithEvents gcProxyServerSettings As DevExpress.XtraEditors.GroupControl
    Friend WithEvents rdNoProxy As RadioButton
    Friend WithEvents rdDefineProxySettings As RadioButton
    Friend WithEvents rdUseMachineDefProxy As RadioButton
    Friend WithEvents txtProxyServer As TextBox
    Friend WithEvents ValidationProvider1 As Elsazo.ClientApps.Lib.Framework.Presentation.ValidationProvider
    Friend WithEvents tlpFields As TableLayoutPanel
    Friend WithEvents tlpConnection As TableLayoutPanel
    Friend WithEvents tlpProxy As TableLayoutPanel
End Class
