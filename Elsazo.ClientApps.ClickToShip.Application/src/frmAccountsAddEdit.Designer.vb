<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccountsAddEdit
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAccountsAddEdit))
        Me.rcAccounts = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiSave = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.rpSave = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAccount = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        Me.tlpFields = New System.Windows.Forms.TableLayoutPanel()
        Me.txtTaxID = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtAddressInformation = New System.Windows.Forms.TextBox()
        Me.lblNumber = New System.Windows.Forms.Label()
        Me.cmbCountry = New System.Windows.Forms.ComboBox()
        Me.txtPin = New System.Windows.Forms.TextBox()
        Me.txtNumber = New System.Windows.Forms.TextBox()
        Me.txtAccName = New System.Windows.Forms.TextBox()
        Me.lblPIN = New System.Windows.Forms.Label()
        Me.lblCountry = New System.Windows.Forms.Label()
        Me.llAccountAddress = New System.Windows.Forms.LinkLabel()
        Me.lblTaxId = New System.Windows.Forms.Label()
        Me.lblIOSS = New System.Windows.Forms.Label()
        Me.txtIOSS = New System.Windows.Forms.TextBox()
        Me.epValidation = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ValidationProvider1 = New Elsazo.ClientApps.Lib.Framework.Presentation.ValidationProvider()
        Me.lblEORI = New System.Windows.Forms.Label()
        Me.txtEORI = New System.Windows.Forms.TextBox()
        CType(Me.rcAccounts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        Me.tlpFields.SuspendLayout()
        CType(Me.epValidation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcAccounts
        '
        resources.ApplyResources(Me.rcAccounts, "rcAccounts")
        Me.rcAccounts.ApplicationIcon = My.Resources.Resources.manage_accounts_32
        '
        '
        '
        Me.rcAccounts.ExpandCollapseItem.Id = 0
        Me.rcAccounts.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcAccounts.ExpandCollapseItem, Me.bbiSave, Me.bbiCancel})
        Me.rcAccounts.MaxItemId = 2
        Me.rcAccounts.Name = "rcAccounts"
        Me.rcAccounts.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpSave})
        Me.rcAccounts.ShowToolbarCustomizeItem = False
        Me.rcAccounts.StatusBar = Me.RibbonStatusBar
        Me.rcAccounts.Toolbar.ShowCustomizeItem = False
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
        Me.rpSave.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAccount})
        Me.rpSave.Name = "rpSave"
        resources.ApplyResources(Me.rpSave, "rpSave")
        '
        'rpgAccount
        '
        Me.rpgAccount.ItemLinks.Add(Me.bbiSave)
        Me.rpgAccount.ItemLinks.Add(Me.bbiCancel)
        Me.rpgAccount.Name = "rpgAccount"
        Me.rpgAccount.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgAccount, "rpgAccount")
        '
        'RibbonStatusBar
        '
        resources.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcAccounts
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
        Me.tlpFields.Controls.Add(Me.txtTaxID, 1, 5)
        Me.tlpFields.Controls.Add(Me.lblName, 0, 0)
        Me.tlpFields.Controls.Add(Me.txtAddressInformation, 1, 4)
        Me.tlpFields.Controls.Add(Me.lblNumber, 0, 1)
        Me.tlpFields.Controls.Add(Me.cmbCountry, 1, 3)
        Me.tlpFields.Controls.Add(Me.txtPin, 1, 2)
        Me.tlpFields.Controls.Add(Me.txtNumber, 1, 1)
        Me.tlpFields.Controls.Add(Me.txtAccName, 1, 0)
        Me.tlpFields.Controls.Add(Me.lblPIN, 0, 2)
        Me.tlpFields.Controls.Add(Me.lblCountry, 0, 3)
        Me.tlpFields.Controls.Add(Me.llAccountAddress, 0, 4)
        Me.tlpFields.Controls.Add(Me.lblTaxId, 0, 5)
        Me.tlpFields.Controls.Add(Me.lblIOSS, 0, 6)
        Me.tlpFields.Controls.Add(Me.txtIOSS, 1, 6)
        Me.tlpFields.Controls.Add(Me.lblEORI, 0, 7)
        Me.tlpFields.Controls.Add(Me.txtEORI, 1, 7)
        Me.tlpFields.Name = "tlpFields"
        '
        'txtTaxID
        '
        resources.ApplyResources(Me.txtTaxID, "txtTaxID")
        Me.txtTaxID.Name = "txtTaxID"
        Me.txtTaxID.Tag = "1"
        '
        'lblName
        '
        resources.ApplyResources(Me.lblName, "lblName")
        Me.lblName.BackColor = System.Drawing.Color.Transparent
        Me.lblName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblName.Name = "lblName"
        '
        'txtAddressInformation
        '
        resources.ApplyResources(Me.txtAddressInformation, "txtAddressInformation")
        Me.txtAddressInformation.Name = "txtAddressInformation"
        Me.txtAddressInformation.ReadOnly = True
        Me.txtAddressInformation.TabStop = False
        '
        'lblNumber
        '
        resources.ApplyResources(Me.lblNumber, "lblNumber")
        Me.lblNumber.Name = "lblNumber"
        '
        'cmbCountry
        '
        Me.cmbCountry.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbCountry.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCountry.DisplayMember = "ID"
        resources.ApplyResources(Me.cmbCountry, "cmbCountry")
        Me.cmbCountry.FormattingEnabled = True
        Me.cmbCountry.Name = "cmbCountry"
        Me.cmbCountry.Tag = "1"
        Me.cmbCountry.ValueMember = "ID"
        '
        'txtPin
        '
        resources.ApplyResources(Me.txtPin, "txtPin")
        Me.txtPin.Name = "txtPin"
        Me.txtPin.Tag = "1"
        '
        'txtNumber
        '
        resources.ApplyResources(Me.txtNumber, "txtNumber")
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.Tag = "1"
        '
        'txtAccName
        '
        resources.ApplyResources(Me.txtAccName, "txtAccName")
        Me.txtAccName.Name = "txtAccName"
        Me.txtAccName.Tag = "1"
        '
        'lblPIN
        '
        resources.ApplyResources(Me.lblPIN, "lblPIN")
        Me.lblPIN.BackColor = System.Drawing.Color.Transparent
        Me.lblPIN.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPIN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPIN.Name = "lblPIN"
        '
        'lblCountry
        '
        resources.ApplyResources(Me.lblCountry, "lblCountry")
        Me.lblCountry.Name = "lblCountry"
        '
        'llAccountAddress
        '
        resources.ApplyResources(Me.llAccountAddress, "llAccountAddress")
        Me.llAccountAddress.Name = "llAccountAddress"
        Me.llAccountAddress.TabStop = True
        '
        'lblTaxId
        '
        resources.ApplyResources(Me.lblTaxId, "lblTaxId")
        Me.lblTaxId.Name = "lblTaxId"
        '
        'lblIOSS
        '
        resources.ApplyResources(Me.lblIOSS, "lblIOSS")
        Me.lblIOSS.Name = "lblIOSS"
        '
        'txtIOSS
        '
        resources.ApplyResources(Me.txtIOSS, "txtIOSS")
        Me.txtIOSS.Name = "txtIOSS"
        '
        'epValidation
        '
        Me.epValidation.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.epValidation.ContainerControl = Me
        '
        'ValidationProvider1
        '
        Me.ValidationProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ValidationProvider1.ContainerControl = Me
        '
        'lblEORI
        '
        resources.ApplyResources(Me.lblEORI, "lblEORI")
        Me.lblEORI.Name = "lblEORI"
        '
        'txtEORI
        '
        resources.ApplyResources(Me.txtEORI, "txtEORI")
        Me.txtEORI.Name = "txtEORI"
        '
        'frmAccountsAddEdit
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcAccounts)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAccountsAddEdit"
        Me.Ribbon = Me.rcAccounts
        Me.ShowInTaskbar = False
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.rcAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.tlpFields.ResumeLayout(False)
        Me.tlpFields.PerformLayout()
        CType(Me.epValidation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents rcAccounts As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpSave As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAccount As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents bbiSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents epValidation As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtAddressInformation As System.Windows.Forms.TextBox
    Friend WithEvents txtAccName As System.Windows.Forms.TextBox
    Friend WithEvents txtNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtPin As System.Windows.Forms.TextBox
    Friend WithEvents cmbCountry As System.Windows.Forms.ComboBox
    Public WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblNumber As System.Windows.Forms.Label
    Public WithEvents lblPIN As System.Windows.Forms.Label
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents llAccountAddress As System.Windows.Forms.LinkLabel
    Friend WithEvents ValidationProvider1 As ValidationProvider
    Friend WithEvents tlpFields As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtTaxID As System.Windows.Forms.TextBox
    Friend WithEvents lblTaxId As Windows.Forms.Label
    Friend WithEvents lblIOSS As Windows.Forms.Label
    Friend WithEvents txtIOSS As Windows.Forms.TextBox
    Friend WithEvents lblEORI As Windows.Forms.Label
    Friend WithEvents txtEORI As Windows.Forms.TextBox
End Class
