<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated> _
Partial Class frmApplicationSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmApplicationSettings))
        Me.rcApplicationSettings = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiSave = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.rpSave = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgApplicationSettings = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        Me.tlpOptions = New System.Windows.Forms.TableLayoutPanel()
        Me.chkImportWayBillItems = New System.Windows.Forms.CheckBox()
        Me.chkAutoGenerateCommercialInvoicesForDOM = New System.Windows.Forms.CheckBox()
        Me.chkConsiderCommercialInvoiceItemsAsWaybillItems = New System.Windows.Forms.CheckBox()
        Me.chkPromptForCommercialInvoice = New System.Windows.Forms.CheckBox()
        Me.chkbPromptManifesting = New System.Windows.Forms.CheckBox()
        Me.chkAutoGenerateCommercialInvoices = New System.Windows.Forms.CheckBox()
        Me.chkbAllowDeletePrintedShipments = New System.Windows.Forms.CheckBox()
        Me.chkbSystemSecurity = New System.Windows.Forms.CheckBox()
        Me.chkbAutoChckUpgrades = New System.Windows.Forms.CheckBox()
        Me.chkbAllowEditingCommercialInvoice = New System.Windows.Forms.CheckBox()
        Me.chkbManifestPrint = New System.Windows.Forms.CheckBox()
        Me.chkbGetLastTrackingUpdate = New System.Windows.Forms.CheckBox()
        Me.tlpEODManifestOption = New System.Windows.Forms.TableLayoutPanel()
        Me.lblManifestCopies = New System.Windows.Forms.Label()
        Me.nudManifestCopies = New System.Windows.Forms.NumericUpDown()
        Me.tlpManifestReportOption = New System.Windows.Forms.TableLayoutPanel()
        Me.lblManifestForm = New System.Windows.Forms.Label()
        Me.cmbManifestForm = New System.Windows.Forms.ComboBox()
        Me.tlpPrimaryEmailOption = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPrimaryEmail = New System.Windows.Forms.Label()
        Me.txtPrimEmail = New System.Windows.Forms.TextBox()
        Me.ValidationProvider1 = New ValidationProvider()
        CType(Me.rcApplicationSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        Me.tlpOptions.SuspendLayout()
        Me.tlpEODManifestOption.SuspendLayout()
        CType(Me.nudManifestCopies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpManifestReportOption.SuspendLayout()
        Me.tlpPrimaryEmailOption.SuspendLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcApplicationSettings
        '
        resources.ApplyResources(Me.rcApplicationSettings, "rcApplicationSettings")
        Me.rcApplicationSettings.ApplicationIcon = My.Resources.Resources.application_settings_32
        Me.rcApplicationSettings.ExpandCollapseItem.Id = 0
        Me.rcApplicationSettings.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcApplicationSettings.ExpandCollapseItem, Me.bbiSave, Me.bbiCancel})
        Me.rcApplicationSettings.MaxItemId = 2
        Me.rcApplicationSettings.Name = "rcApplicationSettings"
        Me.rcApplicationSettings.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpSave})
        Me.rcApplicationSettings.ShowToolbarCustomizeItem = False
        Me.rcApplicationSettings.StatusBar = Me.RibbonStatusBar
        Me.rcApplicationSettings.Toolbar.ShowCustomizeItem = False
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
        Me.rpSave.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgApplicationSettings})
        Me.rpSave.Name = "rpSave"
        resources.ApplyResources(Me.rpSave, "rpSave")
        '
        'rpgApplicationSettings
        '
        Me.rpgApplicationSettings.ItemLinks.Add(Me.bbiSave)
        Me.rpgApplicationSettings.ItemLinks.Add(Me.bbiCancel)
        Me.rpgApplicationSettings.Name = "rpgApplicationSettings"
        Me.rpgApplicationSettings.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgApplicationSettings, "rpgApplicationSettings")
        '
        'RibbonStatusBar
        '
        resources.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcApplicationSettings
        '
        'ClientPanel
        '
        Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ClientPanel.Controls.Add(Me.tlpOptions)
        resources.ApplyResources(Me.ClientPanel, "ClientPanel")
        Me.ClientPanel.Name = "ClientPanel"
        '
        'tlpOptions
        '
        resources.ApplyResources(Me.tlpOptions, "tlpOptions")
        Me.tlpOptions.Controls.Add(Me.chkImportWayBillItems, 0, 11)
        Me.tlpOptions.Controls.Add(Me.chkAutoGenerateCommercialInvoicesForDOM, 0, 8)
        Me.tlpOptions.Controls.Add(Me.chkConsiderCommercialInvoiceItemsAsWaybillItems, 0, 10)
        Me.tlpOptions.Controls.Add(Me.chkPromptForCommercialInvoice, 0, 9)
        Me.tlpOptions.Controls.Add(Me.chkbPromptManifesting, 0, 0)
        Me.tlpOptions.Controls.Add(Me.chkAutoGenerateCommercialInvoices, 0, 7)
        Me.tlpOptions.Controls.Add(Me.chkbAllowDeletePrintedShipments, 0, 1)
        Me.tlpOptions.Controls.Add(Me.chkbSystemSecurity, 0, 6)
        Me.tlpOptions.Controls.Add(Me.chkbAutoChckUpgrades, 0, 2)
        Me.tlpOptions.Controls.Add(Me.chkbAllowEditingCommercialInvoice, 0, 5)
        Me.tlpOptions.Controls.Add(Me.chkbManifestPrint, 0, 3)
        Me.tlpOptions.Controls.Add(Me.chkbGetLastTrackingUpdate, 0, 4)
        Me.tlpOptions.Controls.Add(Me.tlpEODManifestOption, 0, 12)
        Me.tlpOptions.Controls.Add(Me.tlpManifestReportOption, 0, 13)
        Me.tlpOptions.Controls.Add(Me.tlpPrimaryEmailOption, 0, 14)
        Me.tlpOptions.Name = "tlpOptions"
        '
        'chkImportWayBillItems
        '
        resources.ApplyResources(Me.chkImportWayBillItems, "chkImportWayBillItems")
        Me.chkImportWayBillItems.BackColor = System.Drawing.Color.Transparent
        Me.chkImportWayBillItems.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkImportWayBillItems.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkImportWayBillItems.Name = "chkImportWayBillItems"
        Me.chkImportWayBillItems.UseVisualStyleBackColor = False
        '
        'chkAutoGenerateCommercialInvoicesForDOM
        '
        resources.ApplyResources(Me.chkAutoGenerateCommercialInvoicesForDOM, "chkAutoGenerateCommercialInvoicesForDOM")
        Me.chkAutoGenerateCommercialInvoicesForDOM.BackColor = System.Drawing.Color.Transparent
        Me.chkAutoGenerateCommercialInvoicesForDOM.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAutoGenerateCommercialInvoicesForDOM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAutoGenerateCommercialInvoicesForDOM.Name = "chkAutoGenerateCommercialInvoicesForDOM"
        Me.chkAutoGenerateCommercialInvoicesForDOM.UseVisualStyleBackColor = False
        '
        'chkConsiderCommercialInvoiceItemsAsWaybillItems
        '
        resources.ApplyResources(Me.chkConsiderCommercialInvoiceItemsAsWaybillItems, "chkConsiderCommercialInvoiceItemsAsWaybillItems")
        Me.chkConsiderCommercialInvoiceItemsAsWaybillItems.BackColor = System.Drawing.Color.Transparent
        Me.chkConsiderCommercialInvoiceItemsAsWaybillItems.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkConsiderCommercialInvoiceItemsAsWaybillItems.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkConsiderCommercialInvoiceItemsAsWaybillItems.Name = "chkConsiderCommercialInvoiceItemsAsWaybillItems"
        Me.chkConsiderCommercialInvoiceItemsAsWaybillItems.UseVisualStyleBackColor = False
        '
        'chkPromptForCommercialInvoice
        '
        resources.ApplyResources(Me.chkPromptForCommercialInvoice, "chkPromptForCommercialInvoice")
        Me.chkPromptForCommercialInvoice.BackColor = System.Drawing.Color.Transparent
        Me.chkPromptForCommercialInvoice.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPromptForCommercialInvoice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPromptForCommercialInvoice.Name = "chkPromptForCommercialInvoice"
        Me.chkPromptForCommercialInvoice.UseVisualStyleBackColor = False
        '
        'chkbPromptManifesting
        '
        resources.ApplyResources(Me.chkbPromptManifesting, "chkbPromptManifesting")
        Me.chkbPromptManifesting.BackColor = System.Drawing.Color.Transparent
        Me.chkbPromptManifesting.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkbPromptManifesting.ForeColor = System.Drawing.Color.Black
        Me.chkbPromptManifesting.Name = "chkbPromptManifesting"
        Me.chkbPromptManifesting.UseVisualStyleBackColor = False
        '
        'chkAutoGenerateCommercialInvoices
        '
        resources.ApplyResources(Me.chkAutoGenerateCommercialInvoices, "chkAutoGenerateCommercialInvoices")
        Me.chkAutoGenerateCommercialInvoices.BackColor = System.Drawing.Color.Transparent
        Me.chkAutoGenerateCommercialInvoices.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAutoGenerateCommercialInvoices.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAutoGenerateCommercialInvoices.Name = "chkAutoGenerateCommercialInvoices"
        Me.chkAutoGenerateCommercialInvoices.UseVisualStyleBackColor = False
        '
        'chkbAllowDeletePrintedShipments
        '
        resources.ApplyResources(Me.chkbAllowDeletePrintedShipments, "chkbAllowDeletePrintedShipments")
        Me.chkbAllowDeletePrintedShipments.BackColor = System.Drawing.Color.Transparent
        Me.chkbAllowDeletePrintedShipments.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkbAllowDeletePrintedShipments.ForeColor = System.Drawing.Color.Black
        Me.chkbAllowDeletePrintedShipments.Name = "chkbAllowDeletePrintedShipments"
        Me.chkbAllowDeletePrintedShipments.UseVisualStyleBackColor = False
        '
        'chkbSystemSecurity
        '
        resources.ApplyResources(Me.chkbSystemSecurity, "chkbSystemSecurity")
        Me.chkbSystemSecurity.BackColor = System.Drawing.Color.Transparent
        Me.chkbSystemSecurity.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkbSystemSecurity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkbSystemSecurity.Name = "chkbSystemSecurity"
        Me.chkbSystemSecurity.UseVisualStyleBackColor = False
        '
        'chkbAutoChckUpgrades
        '
        resources.ApplyResources(Me.chkbAutoChckUpgrades, "chkbAutoChckUpgrades")
        Me.chkbAutoChckUpgrades.BackColor = System.Drawing.Color.Transparent
        Me.chkbAutoChckUpgrades.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkbAutoChckUpgrades.ForeColor = System.Drawing.Color.Black
        Me.chkbAutoChckUpgrades.Name = "chkbAutoChckUpgrades"
        Me.chkbAutoChckUpgrades.UseVisualStyleBackColor = False
        '
        'chkbAllowEditingCommercialInvoice
        '
        resources.ApplyResources(Me.chkbAllowEditingCommercialInvoice, "chkbAllowEditingCommercialInvoice")
        Me.chkbAllowEditingCommercialInvoice.Name = "chkbAllowEditingCommercialInvoice"
        Me.chkbAllowEditingCommercialInvoice.UseVisualStyleBackColor = True
        '
        'chkbManifestPrint
        '
        resources.ApplyResources(Me.chkbManifestPrint, "chkbManifestPrint")
        Me.chkbManifestPrint.Name = "chkbManifestPrint"
        Me.chkbManifestPrint.UseVisualStyleBackColor = True
        '
        'chkbGetLastTrackingUpdate
        '
        resources.ApplyResources(Me.chkbGetLastTrackingUpdate, "chkbGetLastTrackingUpdate")
        Me.chkbGetLastTrackingUpdate.Name = "chkbGetLastTrackingUpdate"
        Me.chkbGetLastTrackingUpdate.UseVisualStyleBackColor = True
        '
        'tlpEODManifestOption
        '
        resources.ApplyResources(Me.tlpEODManifestOption, "tlpEODManifestOption")
        Me.tlpEODManifestOption.Controls.Add(Me.lblManifestCopies, 0, 0)
        Me.tlpEODManifestOption.Controls.Add(Me.nudManifestCopies, 1, 0)
        Me.tlpEODManifestOption.Name = "tlpEODManifestOption"
        '
        'lblManifestCopies
        '
        resources.ApplyResources(Me.lblManifestCopies, "lblManifestCopies")
        Me.lblManifestCopies.Name = "lblManifestCopies"
        '
        'nudManifestCopies
        '
        resources.ApplyResources(Me.nudManifestCopies, "nudManifestCopies")
        Me.nudManifestCopies.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudManifestCopies.Name = "nudManifestCopies"
        Me.nudManifestCopies.Tag = "1"
        Me.nudManifestCopies.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'tlpManifestReportOption
        '
        resources.ApplyResources(Me.tlpManifestReportOption, "tlpManifestReportOption")
        Me.tlpManifestReportOption.Controls.Add(Me.lblManifestForm, 0, 0)
        Me.tlpManifestReportOption.Controls.Add(Me.cmbManifestForm, 1, 0)
        Me.tlpManifestReportOption.Name = "tlpManifestReportOption"
        '
        'lblManifestForm
        '
        resources.ApplyResources(Me.lblManifestForm, "lblManifestForm")
        Me.lblManifestForm.Name = "lblManifestForm"
        '
        'cmbManifestForm
        '
        Me.cmbManifestForm.DisplayMember = "Name"
        resources.ApplyResources(Me.cmbManifestForm, "cmbManifestForm")
        Me.cmbManifestForm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbManifestForm.DropDownWidth = 250
        Me.cmbManifestForm.FormattingEnabled = True
        Me.cmbManifestForm.Name = "cmbManifestForm"
        Me.cmbManifestForm.Tag = "1"
        Me.cmbManifestForm.ValueMember = "ID"
        '
        'tlpPrimaryEmailOption
        '
        resources.ApplyResources(Me.tlpPrimaryEmailOption, "tlpPrimaryEmailOption")
        Me.tlpPrimaryEmailOption.Controls.Add(Me.lblPrimaryEmail, 0, 0)
        Me.tlpPrimaryEmailOption.Controls.Add(Me.txtPrimEmail, 1, 0)
        Me.tlpPrimaryEmailOption.Name = "tlpPrimaryEmailOption"
        '
        'lblPrimaryEmail
        '
        resources.ApplyResources(Me.lblPrimaryEmail, "lblPrimaryEmail")
        Me.lblPrimaryEmail.Name = "lblPrimaryEmail"
        '
        'txtPrimEmail
        '
        resources.ApplyResources(Me.txtPrimEmail, "txtPrimEmail")
        Me.txtPrimEmail.Name = "txtPrimEmail"
        Me.txtPrimEmail.Tag = "129"
        '
        'ValidationProvider1
        '
        Me.ValidationProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ValidationProvider1.ContainerControl = Me
        '
        'frmApplicationSettings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcApplicationSettings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmApplicationSettings"
        Me.Ribbon = Me.rcApplicationSettings
        Me.ShowInTaskbar = False
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.rcApplicationSettings, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.tlpOptions.ResumeLayout(False)
        Me.tlpOptions.PerformLayout()
        Me.tlpEODManifestOption.ResumeLayout(False)
        Me.tlpEODManifestOption.PerformLayout()
        CType(Me.nudManifestCopies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpManifestReportOption.ResumeLayout(False)
        Me.tlpManifestReportOption.PerformLayout()
        Me.tlpPrimaryEmailOption.ResumeLayout(False)
        Me.tlpPrimaryEmailOption.PerformLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkbGetLastTrackingUpdate As CheckBox
    Friend WithEvents lblManifestForm As Label
    Friend WithEvents nudManifestCopies As NumericUpDown
    Friend WithEvents txtPrimEmail As TextBox
    Friend WithEvents lblPrimaryEmail As Label
    Friend WithEvents cmbManifestForm As ComboBox
    Friend WithEvents lblManifestCopies As Label
    Public WithEvents chkbAutoChckUpgrades As CheckBox
    Friend WithEvents chkbManifestPrint As CheckBox
    Public WithEvents chkbPromptManifesting As CheckBox
    Private WithEvents chkbAllowDeletePrintedShipments As CheckBox
    Friend WithEvents ValidationProvider1 As ValidationProvider
    Friend WithEvents chkbAllowEditingCommercialInvoice As CheckBox
    Public WithEvents chkbSystemSecurity As CheckBox
    Public WithEvents chkAutoGenerateCommercialInvoices As CheckBox
    Public WithEvents chkPromptForCommercialInvoice As CheckBox
    Friend WithEvents tlpOptions As TableLayoutPanel
    Friend WithEvents tlpEODManifestOption As TableLayoutPanel
    Friend WithEvents tlpManifestReportOption As TableLayoutPanel
    Friend WithEvents tlpPrimaryEmailOption As TableLayoutPanel
    Private WithEvents rcApplicationSettings As DevExpress.XtraBars.Ribbon.RibbonControl
    Private WithEvents rpSave As DevExpress.XtraBars.Ribbon.RibbonPage
    Private WithEvents rpgApplicationSettings As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Private WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Private WithEvents bbiSave As DevExpress.XtraBars.BarButtonItem
    Private WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
    Private WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Public WithEvents chkConsiderCommercialInvoiceItemsAsWaybillItems As CheckBox
    Public WithEvents chkAutoGenerateCommercialInvoicesForDOM As CheckBox
    Public WithEvents chkImportWayBillItems As CheckBox
End Class
