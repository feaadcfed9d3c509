<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShipmentDefaults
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShipmentDefaults))
        Me.rcShipmentDefaults = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiSave = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.rpSave = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgShipmentDefaults = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ValidationProvider1 = New ValidationProvider()
        Me.chkbIsShipperRefRequired = New System.Windows.Forms.CheckBox()
        Me.chkbIsConsigneeRefRequired = New System.Windows.Forms.CheckBox()
        Me.chkbIsShipmentRefRequired = New System.Windows.Forms.CheckBox()
        Me.chkbIsShipmentDepartmentRequired = New System.Windows.Forms.CheckBox()
        Me.chkbEnableVoice = New System.Windows.Forms.CheckBox()
        Me.cmbScanToPrintVoiceFields = New System.Windows.Forms.ComboBox()
        Me.lblVoiceAlertField = New System.Windows.Forms.Label()
        Me.lblWaybillsCopies = New System.Windows.Forms.Label()
        Me.nudWaybillsCopies = New System.Windows.Forms.NumericUpDown()
        Me.lblWaybillPrinter = New System.Windows.Forms.Label()
        Me.cmbWaybillPrinter = New System.Windows.Forms.ComboBox()
        Me.cmbManifestPrinter = New System.Windows.Forms.ComboBox()
        Me.cmbWaybillForm = New System.Windows.Forms.ComboBox()
        Me.lblManifestPrinter = New System.Windows.Forms.Label()
        Me.lblWaybillForm = New System.Windows.Forms.Label()
        Me.chkbPromptPrinting = New System.Windows.Forms.CheckBox()
        Me.chkbKeepLastShipper = New System.Windows.Forms.CheckBox()
        Me.chkbSaveConsignee = New System.Windows.Forms.CheckBox()
        Me.chkbPrintUponSaving = New System.Windows.Forms.CheckBox()
        Me.chkbAlwaysPrintCommercialInvoice = New System.Windows.Forms.CheckBox()
        Me.cmbItemPrinter = New System.Windows.Forms.ComboBox()
        Me.lblItemPrinter = New System.Windows.Forms.Label()
        Me.chkbEnableItemPrinting = New System.Windows.Forms.CheckBox()
        Me.chkbPrintItemsUpOnSaving = New System.Windows.Forms.CheckBox()
        Me.lblCommercialCopies = New System.Windows.Forms.Label()
        Me.nudCommercialCopies = New System.Windows.Forms.NumericUpDown()
        Me.lblDefaultWeight = New System.Windows.Forms.Label()
        Me.nudDefaultWeight = New System.Windows.Forms.NumericUpDown()
        Me.lblUnit = New System.Windows.Forms.Label()
        Me.cmbUnits = New System.Windows.Forms.ComboBox()
        Me.cmbDomesticServices = New System.Windows.Forms.ComboBox()
        Me.cmbPaymentMethods = New System.Windows.Forms.ComboBox()
        Me.cmbCurrencies = New System.Windows.Forms.ComboBox()
        Me.cmbCommodities = New System.Windows.Forms.ComboBox()
        Me.lblDomesticService = New System.Windows.Forms.Label()
        Me.lblInternationalService = New System.Windows.Forms.Label()
        Me.lblPaymentMethod = New System.Windows.Forms.Label()
        Me.lblCurrencies = New System.Windows.Forms.Label()
        Me.llCommodities = New System.Windows.Forms.LinkLabel()
        Me.cmbInternationalServices = New System.Windows.Forms.ComboBox()
        Me.tlpOptions = New System.Windows.Forms.TableLayoutPanel()
        Me.gcEntrySettings = New DevExpress.XtraEditors.GroupControl()
        Me.tlpEntrySettings = New System.Windows.Forms.TableLayoutPanel()
        Me.gcShipmentDefaults = New DevExpress.XtraEditors.GroupControl()
        Me.tlpShipmentDefaults = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpInternationalAddedService = New System.Windows.Forms.TableLayoutPanel()
        Me.cmbInternationalAddedServices = New System.Windows.Forms.ComboBox()
        Me.lblInternationAddedService = New System.Windows.Forms.Label()
        Me.tlpDomesticAddedService = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDomesticAddedService = New System.Windows.Forms.Label()
        Me.cmbDomesticAddedServices = New System.Windows.Forms.ComboBox()
        Me.tlpDomesticService = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpInternationalService = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpPaymentMethod = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpCurrency = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpCommodities = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpDefaultWeightUnit = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpDefaultWeightValue = New System.Windows.Forms.TableLayoutPanel()
        Me.gcAdvancedSettings = New DevExpress.XtraEditors.GroupControl()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.gcPrintingSettings = New DevExpress.XtraEditors.GroupControl()
        Me.tlpPrinterSettings = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpPrintingMode = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPrintingMode = New System.Windows.Forms.Label()
        Me.tlpPrintingModeOptions = New System.Windows.Forms.TableLayoutPanel()
        Me.rbFixed = New System.Windows.Forms.RadioButton()
        Me.rbNormal = New System.Windows.Forms.RadioButton()
        Me.rbCustom = New System.Windows.Forms.RadioButton()
        Me.tlpWaybillForm = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpCopies = New System.Windows.Forms.TableLayoutPanel()
        Me.nudExtraCopies = New System.Windows.Forms.NumericUpDown()
        Me.lblExtraCopies = New System.Windows.Forms.Label()
        Me.tlpItemPrinter = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpWaybillPrinter = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpManifestPrinter = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpItemForm = New System.Windows.Forms.TableLayoutPanel()
        Me.lblItemForm = New System.Windows.Forms.Label()
        Me.cmbItemForm = New System.Windows.Forms.ComboBox()
        Me.tlpCommercialCopies = New System.Windows.Forms.TableLayoutPanel()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        CType(Me.rcShipmentDefaults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWaybillsCopies, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCommercialCopies, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDefaultWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpOptions.SuspendLayout()
        CType(Me.gcEntrySettings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcEntrySettings.SuspendLayout()
        Me.tlpEntrySettings.SuspendLayout()
        CType(Me.gcShipmentDefaults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcShipmentDefaults.SuspendLayout()
        Me.tlpShipmentDefaults.SuspendLayout()
        Me.tlpInternationalAddedService.SuspendLayout()
        Me.tlpDomesticAddedService.SuspendLayout()
        Me.tlpDomesticService.SuspendLayout()
        Me.tlpInternationalService.SuspendLayout()
        Me.tlpPaymentMethod.SuspendLayout()
        Me.tlpCurrency.SuspendLayout()
        Me.tlpCommodities.SuspendLayout()
        Me.tlpDefaultWeightUnit.SuspendLayout()
        Me.tlpDefaultWeightValue.SuspendLayout()
        CType(Me.gcAdvancedSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcAdvancedSettings.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.gcPrintingSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcPrintingSettings.SuspendLayout()
        Me.tlpPrinterSettings.SuspendLayout()
        Me.tlpPrintingMode.SuspendLayout()
        Me.tlpPrintingModeOptions.SuspendLayout()
        Me.tlpWaybillForm.SuspendLayout()
        Me.tlpCopies.SuspendLayout()
        CType(Me.nudExtraCopies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpItemPrinter.SuspendLayout()
        Me.tlpWaybillPrinter.SuspendLayout()
        Me.tlpManifestPrinter.SuspendLayout()
        Me.tlpItemForm.SuspendLayout()
        Me.tlpCommercialCopies.SuspendLayout()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'rcShipmentDefaults
        '
        resources.ApplyResources(Me.rcShipmentDefaults, "rcShipmentDefaults")
        Me.rcShipmentDefaults.ApplicationIcon = My.Resources.Resources.shipment_defaults_32
        '
        '
        '
        Me.rcShipmentDefaults.ExpandCollapseItem.Id = 0
        Me.rcShipmentDefaults.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcShipmentDefaults.ExpandCollapseItem, Me.bbiSave, Me.bbiCancel})
        Me.rcShipmentDefaults.MaxItemId = 2
        Me.rcShipmentDefaults.Name = "rcShipmentDefaults"
        Me.rcShipmentDefaults.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpSave})
        Me.rcShipmentDefaults.ShowToolbarCustomizeItem = False
        Me.rcShipmentDefaults.StatusBar = Me.RibbonStatusBar
        Me.rcShipmentDefaults.Toolbar.ShowCustomizeItem = False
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
        Me.rpSave.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgShipmentDefaults})
        Me.rpSave.Name = "rpSave"
        resources.ApplyResources(Me.rpSave, "rpSave")
        '
        'rpgShipmentDefaults
        '
        Me.rpgShipmentDefaults.ItemLinks.Add(Me.bbiSave)
        Me.rpgShipmentDefaults.ItemLinks.Add(Me.bbiCancel)
        Me.rpgShipmentDefaults.Name = "rpgShipmentDefaults"
        Me.rpgShipmentDefaults.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgShipmentDefaults, "rpgShipmentDefaults")
        '
        'RibbonStatusBar
        '
        resources.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcShipmentDefaults
        '
        'ValidationProvider1
        '
        Me.ValidationProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ValidationProvider1.ContainerControl = Me
        '
        'chkbIsShipperRefRequired
        '
        resources.ApplyResources(Me.chkbIsShipperRefRequired, "chkbIsShipperRefRequired")
        Me.chkbIsShipperRefRequired.Name = "chkbIsShipperRefRequired"
        Me.chkbIsShipperRefRequired.UseVisualStyleBackColor = True
        '
        'chkbIsConsigneeRefRequired
        '
        resources.ApplyResources(Me.chkbIsConsigneeRefRequired, "chkbIsConsigneeRefRequired")
        Me.chkbIsConsigneeRefRequired.Name = "chkbIsConsigneeRefRequired"
        Me.chkbIsConsigneeRefRequired.UseVisualStyleBackColor = True
        '
        'chkbIsShipmentRefRequired
        '
        resources.ApplyResources(Me.chkbIsShipmentRefRequired, "chkbIsShipmentRefRequired")
        Me.chkbIsShipmentRefRequired.Name = "chkbIsShipmentRefRequired"
        Me.chkbIsShipmentRefRequired.UseVisualStyleBackColor = True
        '
        'chkbIsShipmentDepartmentRequired
        '
        resources.ApplyResources(Me.chkbIsShipmentDepartmentRequired, "chkbIsShipmentDepartmentRequired")
        Me.chkbIsShipmentDepartmentRequired.Name = "chkbIsShipmentDepartmentRequired"
        Me.chkbIsShipmentDepartmentRequired.UseVisualStyleBackColor = True
        '
        'chkbEnableVoice
        '
        resources.ApplyResources(Me.chkbEnableVoice, "chkbEnableVoice")
        Me.chkbEnableVoice.Name = "chkbEnableVoice"
        Me.chkbEnableVoice.UseVisualStyleBackColor = True
        '
        'cmbScanToPrintVoiceFields
        '
        Me.cmbScanToPrintVoiceFields.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScanToPrintVoiceFields.DropDownWidth = 250
        Me.cmbScanToPrintVoiceFields.FormattingEnabled = True
        resources.ApplyResources(Me.cmbScanToPrintVoiceFields, "cmbScanToPrintVoiceFields")
        Me.cmbScanToPrintVoiceFields.Name = "cmbScanToPrintVoiceFields"
        Me.cmbScanToPrintVoiceFields.Tag = "1"
        '
        'lblVoiceAlertField
        '
        resources.ApplyResources(Me.lblVoiceAlertField, "lblVoiceAlertField")
        Me.lblVoiceAlertField.Name = "lblVoiceAlertField"
        '
        'lblWaybillsCopies
        '
        resources.ApplyResources(Me.lblWaybillsCopies, "lblWaybillsCopies")
        Me.lblWaybillsCopies.Name = "lblWaybillsCopies"
        '
        'nudWaybillsCopies
        '
        resources.ApplyResources(Me.nudWaybillsCopies, "nudWaybillsCopies")
        Me.nudWaybillsCopies.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudWaybillsCopies.Name = "nudWaybillsCopies"
        Me.nudWaybillsCopies.Tag = "1"
        Me.nudWaybillsCopies.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblWaybillPrinter
        '
        resources.ApplyResources(Me.lblWaybillPrinter, "lblWaybillPrinter")
        Me.lblWaybillPrinter.Name = "lblWaybillPrinter"
        '
        'cmbWaybillPrinter
        '
        Me.cmbWaybillPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWaybillPrinter.DropDownWidth = 250
        Me.cmbWaybillPrinter.FormattingEnabled = True
        resources.ApplyResources(Me.cmbWaybillPrinter, "cmbWaybillPrinter")
        Me.cmbWaybillPrinter.Name = "cmbWaybillPrinter"
        Me.cmbWaybillPrinter.Tag = "1"
        '
        'cmbManifestPrinter
        '
        Me.cmbManifestPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbManifestPrinter.DropDownWidth = 250
        Me.cmbManifestPrinter.FormattingEnabled = True
        resources.ApplyResources(Me.cmbManifestPrinter, "cmbManifestPrinter")
        Me.cmbManifestPrinter.Name = "cmbManifestPrinter"
        Me.cmbManifestPrinter.Tag = "1"
        '
        'cmbWaybillForm
        '
        Me.cmbWaybillForm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWaybillForm.DropDownWidth = 250
        Me.cmbWaybillForm.FormattingEnabled = True
        resources.ApplyResources(Me.cmbWaybillForm, "cmbWaybillForm")
        Me.cmbWaybillForm.Name = "cmbWaybillForm"
        Me.cmbWaybillForm.Tag = "1"
        '
        'lblManifestPrinter
        '
        resources.ApplyResources(Me.lblManifestPrinter, "lblManifestPrinter")
        Me.lblManifestPrinter.Name = "lblManifestPrinter"
        '
        'lblWaybillForm
        '
        resources.ApplyResources(Me.lblWaybillForm, "lblWaybillForm")
        Me.lblWaybillForm.Name = "lblWaybillForm"
        '
        'chkbPromptPrinting
        '
        resources.ApplyResources(Me.chkbPromptPrinting, "chkbPromptPrinting")
        Me.chkbPromptPrinting.Name = "chkbPromptPrinting"
        Me.chkbPromptPrinting.UseVisualStyleBackColor = True
        '
        'chkbKeepLastShipper
        '
        resources.ApplyResources(Me.chkbKeepLastShipper, "chkbKeepLastShipper")
        Me.chkbKeepLastShipper.Name = "chkbKeepLastShipper"
        Me.chkbKeepLastShipper.UseVisualStyleBackColor = True
        '
        'chkbSaveConsignee
        '
        resources.ApplyResources(Me.chkbSaveConsignee, "chkbSaveConsignee")
        Me.chkbSaveConsignee.Name = "chkbSaveConsignee"
        Me.chkbSaveConsignee.UseVisualStyleBackColor = True
        '
        'chkbPrintUponSaving
        '
        resources.ApplyResources(Me.chkbPrintUponSaving, "chkbPrintUponSaving")
        Me.chkbPrintUponSaving.Name = "chkbPrintUponSaving"
        Me.chkbPrintUponSaving.UseVisualStyleBackColor = True
        '
        'chkbAlwaysPrintCommercialInvoice
        '
        resources.ApplyResources(Me.chkbAlwaysPrintCommercialInvoice, "chkbAlwaysPrintCommercialInvoice")
        Me.chkbAlwaysPrintCommercialInvoice.Name = "chkbAlwaysPrintCommercialInvoice"
        Me.chkbAlwaysPrintCommercialInvoice.UseVisualStyleBackColor = True
        '
        'cmbItemPrinter
        '
        Me.cmbItemPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItemPrinter.DropDownWidth = 250
        Me.cmbItemPrinter.FormattingEnabled = True
        resources.ApplyResources(Me.cmbItemPrinter, "cmbItemPrinter")
        Me.cmbItemPrinter.Name = "cmbItemPrinter"
        Me.cmbItemPrinter.Tag = "1"
        '
        'lblItemPrinter
        '
        resources.ApplyResources(Me.lblItemPrinter, "lblItemPrinter")
        Me.lblItemPrinter.Name = "lblItemPrinter"
        '
        'chkbEnableItemPrinting
        '
        resources.ApplyResources(Me.chkbEnableItemPrinting, "chkbEnableItemPrinting")
        Me.chkbEnableItemPrinting.Name = "chkbEnableItemPrinting"
        Me.chkbEnableItemPrinting.UseVisualStyleBackColor = True
        '
        'chkbPrintItemsUpOnSaving
        '
        resources.ApplyResources(Me.chkbPrintItemsUpOnSaving, "chkbPrintItemsUpOnSaving")
        Me.chkbPrintItemsUpOnSaving.Name = "chkbPrintItemsUpOnSaving"
        Me.chkbPrintItemsUpOnSaving.UseVisualStyleBackColor = True
        '
        'lblCommercialCopies
        '
        resources.ApplyResources(Me.lblCommercialCopies, "lblCommercialCopies")
        Me.lblCommercialCopies.Name = "lblCommercialCopies"
        '
        'nudCommercialCopies
        '
        resources.ApplyResources(Me.nudCommercialCopies, "nudCommercialCopies")
        Me.nudCommercialCopies.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCommercialCopies.Name = "nudCommercialCopies"
        Me.nudCommercialCopies.Tag = "1"
        Me.nudCommercialCopies.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblDefaultWeight
        '
        resources.ApplyResources(Me.lblDefaultWeight, "lblDefaultWeight")
        Me.lblDefaultWeight.Name = "lblDefaultWeight"
        '
        'nudDefaultWeight
        '
        Me.nudDefaultWeight.DecimalPlaces = 1
        Me.nudDefaultWeight.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.nudDefaultWeight, "nudDefaultWeight")
        Me.nudDefaultWeight.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudDefaultWeight.Name = "nudDefaultWeight"
        Me.nudDefaultWeight.Tag = "1"
        Me.nudDefaultWeight.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'lblUnit
        '
        resources.ApplyResources(Me.lblUnit, "lblUnit")
        Me.lblUnit.Name = "lblUnit"
        '
        'cmbUnits
        '
        Me.cmbUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnits.FormattingEnabled = True
        resources.ApplyResources(Me.cmbUnits, "cmbUnits")
        Me.cmbUnits.Name = "cmbUnits"
        Me.cmbUnits.Tag = "1"
        '
        'cmbDomesticServices
        '
        Me.cmbDomesticServices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDomesticServices.DropDownWidth = 250
        Me.cmbDomesticServices.FormattingEnabled = True
        resources.ApplyResources(Me.cmbDomesticServices, "cmbDomesticServices")
        Me.cmbDomesticServices.Name = "cmbDomesticServices"
        Me.cmbDomesticServices.Tag = "1"
        '
        'cmbPaymentMethods
        '
        Me.cmbPaymentMethods.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaymentMethods.DropDownWidth = 250
        Me.cmbPaymentMethods.FormattingEnabled = True
        resources.ApplyResources(Me.cmbPaymentMethods, "cmbPaymentMethods")
        Me.cmbPaymentMethods.Name = "cmbPaymentMethods"
        Me.cmbPaymentMethods.Tag = "1"
        '
        'cmbCurrencies
        '
        Me.cmbCurrencies.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCurrencies.DropDownWidth = 250
        Me.cmbCurrencies.FormattingEnabled = True
        resources.ApplyResources(Me.cmbCurrencies, "cmbCurrencies")
        Me.cmbCurrencies.Name = "cmbCurrencies"
        Me.cmbCurrencies.Tag = "1"
        '
        'cmbCommodities
        '
        Me.cmbCommodities.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCommodities.DropDownWidth = 250
        Me.cmbCommodities.FormattingEnabled = True
        resources.ApplyResources(Me.cmbCommodities, "cmbCommodities")
        Me.cmbCommodities.Name = "cmbCommodities"
        Me.cmbCommodities.Tag = "1"
        '
        'lblDomesticService
        '
        resources.ApplyResources(Me.lblDomesticService, "lblDomesticService")
        Me.lblDomesticService.Name = "lblDomesticService"
        '
        'lblInternationalService
        '
        resources.ApplyResources(Me.lblInternationalService, "lblInternationalService")
        Me.lblInternationalService.Name = "lblInternationalService"
        '
        'lblPaymentMethod
        '
        resources.ApplyResources(Me.lblPaymentMethod, "lblPaymentMethod")
        Me.lblPaymentMethod.Name = "lblPaymentMethod"
        '
        'lblCurrencies
        '
        resources.ApplyResources(Me.lblCurrencies, "lblCurrencies")
        Me.lblCurrencies.Name = "lblCurrencies"
        '
        'llCommodities
        '
        resources.ApplyResources(Me.llCommodities, "llCommodities")
        Me.llCommodities.Name = "llCommodities"
        Me.llCommodities.TabStop = True
        '
        'cmbInternationalServices
        '
        Me.cmbInternationalServices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInternationalServices.DropDownWidth = 250
        Me.cmbInternationalServices.FormattingEnabled = True
        resources.ApplyResources(Me.cmbInternationalServices, "cmbInternationalServices")
        Me.cmbInternationalServices.Name = "cmbInternationalServices"
        Me.cmbInternationalServices.Tag = "1"
        '
        'tlpOptions
        '
        resources.ApplyResources(Me.tlpOptions, "tlpOptions")
        Me.tlpOptions.Controls.Add(Me.gcEntrySettings, 1, 1)
        Me.tlpOptions.Controls.Add(Me.gcShipmentDefaults, 0, 0)
        Me.tlpOptions.Controls.Add(Me.gcAdvancedSettings, 0, 1)
        Me.tlpOptions.Controls.Add(Me.gcPrintingSettings, 1, 0)
        Me.tlpOptions.Name = "tlpOptions"
        '
        'gcEntrySettings
        '
        Me.gcEntrySettings.AppearanceCaption.Font = CType(resources.GetObject("gcEntrySettings.AppearanceCaption.Font"), System.Drawing.Font)
        Me.gcEntrySettings.AppearanceCaption.Options.UseFont = True
        Me.gcEntrySettings.Controls.Add(Me.tlpEntrySettings)
        resources.ApplyResources(Me.gcEntrySettings, "gcEntrySettings")
        Me.gcEntrySettings.Name = "gcEntrySettings"
        '
        'tlpEntrySettings
        '
        resources.ApplyResources(Me.tlpEntrySettings, "tlpEntrySettings")
        Me.tlpEntrySettings.Controls.Add(Me.chkbPromptPrinting, 0, 0)
        Me.tlpEntrySettings.Controls.Add(Me.chkbKeepLastShipper, 0, 1)
        Me.tlpEntrySettings.Controls.Add(Me.chkbPrintItemsUpOnSaving, 0, 6)
        Me.tlpEntrySettings.Controls.Add(Me.chkbSaveConsignee, 0, 2)
        Me.tlpEntrySettings.Controls.Add(Me.chkbEnableItemPrinting, 0, 5)
        Me.tlpEntrySettings.Controls.Add(Me.chkbPrintUponSaving, 0, 3)
        Me.tlpEntrySettings.Controls.Add(Me.chkbAlwaysPrintCommercialInvoice, 0, 4)
        Me.tlpEntrySettings.Name = "tlpEntrySettings"
        '
        'gcShipmentDefaults
        '
        Me.gcShipmentDefaults.AppearanceCaption.Font = CType(resources.GetObject("gcShipmentDefaults.AppearanceCaption.Font"), System.Drawing.Font)
        Me.gcShipmentDefaults.AppearanceCaption.Options.UseFont = True
        Me.gcShipmentDefaults.Controls.Add(Me.tlpShipmentDefaults)
        resources.ApplyResources(Me.gcShipmentDefaults, "gcShipmentDefaults")
        Me.gcShipmentDefaults.Name = "gcShipmentDefaults"
        '
        'tlpShipmentDefaults
        '
        resources.ApplyResources(Me.tlpShipmentDefaults, "tlpShipmentDefaults")
        Me.tlpShipmentDefaults.Controls.Add(Me.tlpInternationalAddedService, 0, 5)
        Me.tlpShipmentDefaults.Controls.Add(Me.tlpDomesticAddedService, 0, 3)
        Me.tlpShipmentDefaults.Controls.Add(Me.tlpDomesticService, 0, 2)
        Me.tlpShipmentDefaults.Controls.Add(Me.tlpInternationalService, 0, 4)
        Me.tlpShipmentDefaults.Controls.Add(Me.tlpPaymentMethod, 0, 6)
        Me.tlpShipmentDefaults.Controls.Add(Me.tlpCurrency, 0, 7)
        Me.tlpShipmentDefaults.Controls.Add(Me.tlpCommodities, 0, 8)
        Me.tlpShipmentDefaults.Controls.Add(Me.tlpDefaultWeightUnit, 0, 1)
        Me.tlpShipmentDefaults.Controls.Add(Me.tlpDefaultWeightValue, 0, 0)
        Me.tlpShipmentDefaults.Name = "tlpShipmentDefaults"
        '
        'tlpInternationalAddedService
        '
        resources.ApplyResources(Me.tlpInternationalAddedService, "tlpInternationalAddedService")
        Me.tlpInternationalAddedService.Controls.Add(Me.cmbInternationalAddedServices, 1, 0)
        Me.tlpInternationalAddedService.Controls.Add(Me.lblInternationAddedService, 0, 0)
        Me.tlpInternationalAddedService.Name = "tlpInternationalAddedService"
        '
        'cmbInternationalAddedServices
        '
        Me.cmbInternationalAddedServices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInternationalAddedServices.DropDownWidth = 250
        Me.cmbInternationalAddedServices.FormattingEnabled = True
        resources.ApplyResources(Me.cmbInternationalAddedServices, "cmbInternationalAddedServices")
        Me.cmbInternationalAddedServices.Name = "cmbInternationalAddedServices"
        Me.cmbInternationalAddedServices.Tag = ""
        '
        'lblInternationAddedService
        '
        resources.ApplyResources(Me.lblInternationAddedService, "lblInternationAddedService")
        Me.lblInternationAddedService.Name = "lblInternationAddedService"
        '
        'tlpDomesticAddedService
        '
        resources.ApplyResources(Me.tlpDomesticAddedService, "tlpDomesticAddedService")
        Me.tlpDomesticAddedService.Controls.Add(Me.lblDomesticAddedService, 0, 0)
        Me.tlpDomesticAddedService.Controls.Add(Me.cmbDomesticAddedServices, 1, 0)
        Me.tlpDomesticAddedService.Name = "tlpDomesticAddedService"
        '
        'lblDomesticAddedService
        '
        resources.ApplyResources(Me.lblDomesticAddedService, "lblDomesticAddedService")
        Me.lblDomesticAddedService.Name = "lblDomesticAddedService"
        '
        'cmbDomesticAddedServices
        '
        Me.cmbDomesticAddedServices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDomesticAddedServices.DropDownWidth = 250
        Me.cmbDomesticAddedServices.FormattingEnabled = True
        resources.ApplyResources(Me.cmbDomesticAddedServices, "cmbDomesticAddedServices")
        Me.cmbDomesticAddedServices.Name = "cmbDomesticAddedServices"
        Me.cmbDomesticAddedServices.Tag = ""
        '
        'tlpDomesticService
        '
        resources.ApplyResources(Me.tlpDomesticService, "tlpDomesticService")
        Me.tlpDomesticService.Controls.Add(Me.lblDomesticService, 0, 0)
        Me.tlpDomesticService.Controls.Add(Me.cmbDomesticServices, 1, 0)
        Me.tlpDomesticService.Name = "tlpDomesticService"
        '
        'tlpInternationalService
        '
        resources.ApplyResources(Me.tlpInternationalService, "tlpInternationalService")
        Me.tlpInternationalService.Controls.Add(Me.cmbInternationalServices, 1, 0)
        Me.tlpInternationalService.Controls.Add(Me.lblInternationalService, 0, 0)
        Me.tlpInternationalService.Name = "tlpInternationalService"
        '
        'tlpPaymentMethod
        '
        resources.ApplyResources(Me.tlpPaymentMethod, "tlpPaymentMethod")
        Me.tlpPaymentMethod.Controls.Add(Me.lblPaymentMethod, 0, 0)
        Me.tlpPaymentMethod.Controls.Add(Me.cmbPaymentMethods, 1, 0)
        Me.tlpPaymentMethod.Name = "tlpPaymentMethod"
        '
        'tlpCurrency
        '
        resources.ApplyResources(Me.tlpCurrency, "tlpCurrency")
        Me.tlpCurrency.Controls.Add(Me.lblCurrencies, 0, 0)
        Me.tlpCurrency.Controls.Add(Me.cmbCurrencies, 1, 0)
        Me.tlpCurrency.Name = "tlpCurrency"
        '
        'tlpCommodities
        '
        resources.ApplyResources(Me.tlpCommodities, "tlpCommodities")
        Me.tlpCommodities.Controls.Add(Me.cmbCommodities, 1, 0)
        Me.tlpCommodities.Controls.Add(Me.llCommodities, 0, 0)
        Me.tlpCommodities.Name = "tlpCommodities"
        '
        'tlpDefaultWeightUnit
        '
        resources.ApplyResources(Me.tlpDefaultWeightUnit, "tlpDefaultWeightUnit")
        Me.tlpDefaultWeightUnit.Controls.Add(Me.cmbUnits, 1, 0)
        Me.tlpDefaultWeightUnit.Controls.Add(Me.lblUnit, 0, 0)
        Me.tlpDefaultWeightUnit.Name = "tlpDefaultWeightUnit"
        '
        'tlpDefaultWeightValue
        '
        resources.ApplyResources(Me.tlpDefaultWeightValue, "tlpDefaultWeightValue")
        Me.tlpDefaultWeightValue.Controls.Add(Me.nudDefaultWeight, 1, 0)
        Me.tlpDefaultWeightValue.Controls.Add(Me.lblDefaultWeight, 0, 0)
        Me.tlpDefaultWeightValue.Name = "tlpDefaultWeightValue"
        '
        'gcAdvancedSettings
        '
        Me.gcAdvancedSettings.AppearanceCaption.Font = CType(resources.GetObject("gcAdvancedSettings.AppearanceCaption.Font"), System.Drawing.Font)
        Me.gcAdvancedSettings.AppearanceCaption.Options.UseFont = True
        Me.gcAdvancedSettings.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.gcAdvancedSettings, "gcAdvancedSettings")
        Me.gcAdvancedSettings.Name = "gcAdvancedSettings"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.chkbIsShipperRefRequired, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.chkbIsShipmentDepartmentRequired, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.chkbEnableVoice, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.chkbIsConsigneeRefRequired, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.chkbIsShipmentRefRequired, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 0, 5)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.cmbScanToPrintVoiceFields, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblVoiceAlertField, 0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel2.SetRowSpan(Me.TableLayoutPanel3, 2)
        '
        'gcPrintingSettings
        '
        Me.gcPrintingSettings.AppearanceCaption.Font = CType(resources.GetObject("gcPrintingSettings.AppearanceCaption.Font"), System.Drawing.Font)
        Me.gcPrintingSettings.AppearanceCaption.Options.UseFont = True
        Me.gcPrintingSettings.Controls.Add(Me.tlpPrinterSettings)
        resources.ApplyResources(Me.gcPrintingSettings, "gcPrintingSettings")
        Me.gcPrintingSettings.Name = "gcPrintingSettings"
        '
        'tlpPrinterSettings
        '
        resources.ApplyResources(Me.tlpPrinterSettings, "tlpPrinterSettings")
        Me.tlpPrinterSettings.Controls.Add(Me.tlpPrintingMode, 0, 0)
        Me.tlpPrinterSettings.Controls.Add(Me.tlpWaybillForm, 0, 6)
        Me.tlpPrinterSettings.Controls.Add(Me.tlpCopies, 0, 1)
        Me.tlpPrinterSettings.Controls.Add(Me.tlpItemPrinter, 0, 5)
        Me.tlpPrinterSettings.Controls.Add(Me.tlpWaybillPrinter, 0, 3)
        Me.tlpPrinterSettings.Controls.Add(Me.tlpManifestPrinter, 0, 4)
        Me.tlpPrinterSettings.Controls.Add(Me.tlpItemForm, 0, 7)
        Me.tlpPrinterSettings.Controls.Add(Me.tlpCommercialCopies, 0, 2)
        Me.tlpPrinterSettings.Name = "tlpPrinterSettings"
        '
        'tlpPrintingMode
        '
        resources.ApplyResources(Me.tlpPrintingMode, "tlpPrintingMode")
        Me.tlpPrintingMode.Controls.Add(Me.lblPrintingMode, 0, 0)
        Me.tlpPrintingMode.Controls.Add(Me.tlpPrintingModeOptions, 1, 0)
        Me.tlpPrintingMode.Name = "tlpPrintingMode"
        '
        'lblPrintingMode
        '
        resources.ApplyResources(Me.lblPrintingMode, "lblPrintingMode")
        Me.lblPrintingMode.Name = "lblPrintingMode"
        '
        'tlpPrintingModeOptions
        '
        resources.ApplyResources(Me.tlpPrintingModeOptions, "tlpPrintingModeOptions")
        Me.tlpPrintingModeOptions.Controls.Add(Me.rbFixed, 0, 0)
        Me.tlpPrintingModeOptions.Controls.Add(Me.rbNormal, 1, 0)
        Me.tlpPrintingModeOptions.Controls.Add(Me.rbCustom, 2, 0)
        Me.tlpPrintingModeOptions.Name = "tlpPrintingModeOptions"
        '
        'rbFixed
        '
        resources.ApplyResources(Me.rbFixed, "rbFixed")
        Me.rbFixed.Name = "rbFixed"
        Me.rbFixed.TabStop = True
        Me.rbFixed.UseVisualStyleBackColor = True
        '
        'rbNormal
        '
        resources.ApplyResources(Me.rbNormal, "rbNormal")
        Me.rbNormal.Name = "rbNormal"
        Me.rbNormal.TabStop = True
        Me.rbNormal.UseVisualStyleBackColor = True
        '
        'rbCustom
        '
        resources.ApplyResources(Me.rbCustom, "rbCustom")
        Me.rbCustom.Name = "rbCustom"
        Me.rbCustom.TabStop = True
        Me.rbCustom.UseVisualStyleBackColor = True
        '
        'tlpWaybillForm
        '
        resources.ApplyResources(Me.tlpWaybillForm, "tlpWaybillForm")
        Me.tlpWaybillForm.Controls.Add(Me.lblWaybillForm, 0, 0)
        Me.tlpWaybillForm.Controls.Add(Me.cmbWaybillForm, 1, 0)
        Me.tlpWaybillForm.Name = "tlpWaybillForm"
        '
        'tlpCopies
        '
        resources.ApplyResources(Me.tlpCopies, "tlpCopies")
        Me.tlpCopies.Controls.Add(Me.nudExtraCopies, 3, 0)
        Me.tlpCopies.Controls.Add(Me.lblExtraCopies, 2, 0)
        Me.tlpCopies.Controls.Add(Me.lblWaybillsCopies, 0, 0)
        Me.tlpCopies.Controls.Add(Me.nudWaybillsCopies, 1, 0)
        Me.tlpCopies.Name = "tlpCopies"
        '
        'nudExtraCopies
        '
        resources.ApplyResources(Me.nudExtraCopies, "nudExtraCopies")
        Me.nudExtraCopies.Name = "nudExtraCopies"
        Me.nudExtraCopies.Tag = "1"
        Me.nudExtraCopies.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblExtraCopies
        '
        resources.ApplyResources(Me.lblExtraCopies, "lblExtraCopies")
        Me.lblExtraCopies.Name = "lblExtraCopies"
        '
        'tlpItemPrinter
        '
        resources.ApplyResources(Me.tlpItemPrinter, "tlpItemPrinter")
        Me.tlpItemPrinter.Controls.Add(Me.lblItemPrinter, 0, 0)
        Me.tlpItemPrinter.Controls.Add(Me.cmbItemPrinter, 1, 0)
        Me.tlpItemPrinter.Name = "tlpItemPrinter"
        '
        'tlpWaybillPrinter
        '
        resources.ApplyResources(Me.tlpWaybillPrinter, "tlpWaybillPrinter")
        Me.tlpWaybillPrinter.Controls.Add(Me.lblWaybillPrinter, 0, 0)
        Me.tlpWaybillPrinter.Controls.Add(Me.cmbWaybillPrinter, 1, 0)
        Me.tlpWaybillPrinter.Name = "tlpWaybillPrinter"
        '
        'tlpManifestPrinter
        '
        resources.ApplyResources(Me.tlpManifestPrinter, "tlpManifestPrinter")
        Me.tlpManifestPrinter.Controls.Add(Me.lblManifestPrinter, 0, 0)
        Me.tlpManifestPrinter.Controls.Add(Me.cmbManifestPrinter, 1, 0)
        Me.tlpManifestPrinter.Name = "tlpManifestPrinter"
        '
        'tlpItemForm
        '
        resources.ApplyResources(Me.tlpItemForm, "tlpItemForm")
        Me.tlpItemForm.Controls.Add(Me.lblItemForm, 0, 0)
        Me.tlpItemForm.Controls.Add(Me.cmbItemForm, 1, 0)
        Me.tlpItemForm.Name = "tlpItemForm"
        '
        'lblItemForm
        '
        resources.ApplyResources(Me.lblItemForm, "lblItemForm")
        Me.lblItemForm.Name = "lblItemForm"
        '
        'cmbItemForm
        '
        Me.cmbItemForm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItemForm.DropDownWidth = 250
        Me.cmbItemForm.FormattingEnabled = True
        resources.ApplyResources(Me.cmbItemForm, "cmbItemForm")
        Me.cmbItemForm.Name = "cmbItemForm"
        Me.cmbItemForm.Tag = "1"
        '
        'tlpCommercialCopies
        '
        resources.ApplyResources(Me.tlpCommercialCopies, "tlpCommercialCopies")
        Me.tlpCommercialCopies.Controls.Add(Me.nudCommercialCopies, 1, 0)
        Me.tlpCommercialCopies.Controls.Add(Me.lblCommercialCopies, 0, 0)
        Me.tlpCommercialCopies.Name = "tlpCommercialCopies"
        '
        'ClientPanel
        '
        Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ClientPanel.Controls.Add(Me.tlpOptions)
        resources.ApplyResources(Me.ClientPanel, "ClientPanel")
        Me.ClientPanel.Name = "ClientPanel"
        '
        'frmShipmentDefaults
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcShipmentDefaults)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmShipmentDefaults"
        Me.Ribbon = Me.rcShipmentDefaults
        Me.ShowInTaskbar = False
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.rcShipmentDefaults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWaybillsCopies, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCommercialCopies, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDefaultWeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpOptions.ResumeLayout(False)
        CType(Me.gcEntrySettings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcEntrySettings.ResumeLayout(False)
        Me.tlpEntrySettings.ResumeLayout(False)
        Me.tlpEntrySettings.PerformLayout()
        CType(Me.gcShipmentDefaults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcShipmentDefaults.ResumeLayout(False)
        Me.tlpShipmentDefaults.ResumeLayout(False)
        Me.tlpInternationalAddedService.ResumeLayout(False)
        Me.tlpInternationalAddedService.PerformLayout()
        Me.tlpDomesticAddedService.ResumeLayout(False)
        Me.tlpDomesticAddedService.PerformLayout()
        Me.tlpDomesticService.ResumeLayout(False)
        Me.tlpDomesticService.PerformLayout()
        Me.tlpInternationalService.ResumeLayout(False)
        Me.tlpInternationalService.PerformLayout()
        Me.tlpPaymentMethod.ResumeLayout(False)
        Me.tlpPaymentMethod.PerformLayout()
        Me.tlpCurrency.ResumeLayout(False)
        Me.tlpCurrency.PerformLayout()
        Me.tlpCommodities.ResumeLayout(False)
        Me.tlpCommodities.PerformLayout()
        Me.tlpDefaultWeightUnit.ResumeLayout(False)
        Me.tlpDefaultWeightUnit.PerformLayout()
        Me.tlpDefaultWeightValue.ResumeLayout(False)
        Me.tlpDefaultWeightValue.PerformLayout()
        CType(Me.gcAdvancedSettings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcAdvancedSettings.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.gcPrintingSettings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcPrintingSettings.ResumeLayout(False)
        Me.tlpPrinterSettings.ResumeLayout(False)
        Me.tlpPrintingMode.ResumeLayout(False)
        Me.tlpPrintingMode.PerformLayout()
        Me.tlpPrintingModeOptions.ResumeLayout(False)
        Me.tlpPrintingModeOptions.PerformLayout()
        Me.tlpWaybillForm.ResumeLayout(False)
        Me.tlpWaybillForm.PerformLayout()
        Me.tlpCopies.ResumeLayout(False)
        Me.tlpCopies.PerformLayout()
        CType(Me.nudExtraCopies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpItemPrinter.ResumeLayout(False)
        Me.tlpItemPrinter.PerformLayout()
        Me.tlpWaybillPrinter.ResumeLayout(False)
        Me.tlpWaybillPrinter.PerformLayout()
        Me.tlpManifestPrinter.ResumeLayout(False)
        Me.tlpManifestPrinter.PerformLayout()
        Me.tlpItemForm.ResumeLayout(False)
        Me.tlpItemForm.PerformLayout()
        Me.tlpCommercialCopies.ResumeLayout(False)
        Me.tlpCommercialCopies.PerformLayout()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rcShipmentDefaults As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpSave As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgShipmentDefaults As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ValidationProvider1 As ValidationProvider
#Region "Form Controls"

    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl

    Friend WithEvents tlpOptions As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gcShipmentDefaults As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tlpShipmentDefaults As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpDomesticService As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblDomesticService As System.Windows.Forms.Label
    Friend WithEvents cmbDomesticServices As System.Windows.Forms.ComboBox
    Friend WithEvents tlpInternationalService As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmbInternationalServices As System.Windows.Forms.ComboBox
    Friend WithEvents lblInternationalService As System.Windows.Forms.Label
    Friend WithEvents tlpPaymentMethod As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpCurrency As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents llCommodities As System.Windows.Forms.LinkLabel
    Friend WithEvents lblCurrencies As System.Windows.Forms.Label
    Friend WithEvents lblPaymentMethod As System.Windows.Forms.Label
    Friend WithEvents cmbCommodities As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCurrencies As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPaymentMethods As System.Windows.Forms.ComboBox
    Friend WithEvents cmbUnits As System.Windows.Forms.ComboBox
    Friend WithEvents lblUnit As System.Windows.Forms.Label
    Friend WithEvents nudDefaultWeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDefaultWeight As System.Windows.Forms.Label
    Friend WithEvents nudCommercialCopies As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCommercialCopies As System.Windows.Forms.Label
    Friend WithEvents chkbPrintItemsUpOnSaving As System.Windows.Forms.CheckBox
    Friend WithEvents chkbEnableItemPrinting As System.Windows.Forms.CheckBox
    Friend WithEvents lblItemPrinter As System.Windows.Forms.Label
    Friend WithEvents cmbItemPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents chkbAlwaysPrintCommercialInvoice As System.Windows.Forms.CheckBox
    Friend WithEvents chkbPrintUponSaving As System.Windows.Forms.CheckBox
    Friend WithEvents chkbSaveConsignee As System.Windows.Forms.CheckBox
    Friend WithEvents chkbKeepLastShipper As System.Windows.Forms.CheckBox
    Friend WithEvents chkbPromptPrinting As System.Windows.Forms.CheckBox
    Friend WithEvents lblWaybillForm As System.Windows.Forms.Label
    Friend WithEvents lblManifestPrinter As System.Windows.Forms.Label
    Friend WithEvents cmbWaybillForm As System.Windows.Forms.ComboBox
    Friend WithEvents cmbManifestPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents cmbWaybillPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents lblWaybillPrinter As System.Windows.Forms.Label
    Friend WithEvents nudWaybillsCopies As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblWaybillsCopies As System.Windows.Forms.Label
    Friend WithEvents lblVoiceAlertField As System.Windows.Forms.Label
    Friend WithEvents cmbScanToPrintVoiceFields As System.Windows.Forms.ComboBox
    Friend WithEvents chkbEnableVoice As System.Windows.Forms.CheckBox
    Friend WithEvents chkbIsShipmentDepartmentRequired As System.Windows.Forms.CheckBox
    Friend WithEvents chkbIsShipmentRefRequired As System.Windows.Forms.CheckBox
    Friend WithEvents chkbIsConsigneeRefRequired As System.Windows.Forms.CheckBox
    Friend WithEvents chkbIsShipperRefRequired As System.Windows.Forms.CheckBox
    Friend WithEvents tlpCommodities As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gcAdvancedSettings As DevExpress.XtraEditors.GroupControl
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gcPrintingSettings As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcEntrySettings As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tlpEntrySettings As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpWaybillForm As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpItemPrinter As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpManifestPrinter As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpWaybillPrinter As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpPrintingMode As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblPrintingMode As System.Windows.Forms.Label
    Friend WithEvents tlpPrintingModeOptions As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rbFixed As System.Windows.Forms.RadioButton
    Friend WithEvents rbNormal As System.Windows.Forms.RadioButton
    Friend WithEvents rbCustom As System.Windows.Forms.RadioButton
    Friend WithEvents tlpCopies As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblItemForm As System.Windows.Forms.Label
    Friend WithEvents cmbItemForm As System.Windows.Forms.ComboBox
    Friend WithEvents tlpPrinterSettings As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpItemForm As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpCommercialCopies As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblExtraCopies As System.Windows.Forms.Label
    Friend WithEvents nudExtraCopies As System.Windows.Forms.NumericUpDown
    Friend WithEvents tlpDefaultWeightUnit As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpDefaultWeightValue As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpInternationalAddedService As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmbInternationalAddedServices As System.Windows.Forms.ComboBox
    Friend WithEvents lblInternationAddedService As System.Windows.Forms.Label
    Friend WithEvents tlpDomesticAddedService As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblDomesticAddedService As System.Windows.Forms.Label
    Friend WithEvents cmbDomesticAddedServices As System.Windows.Forms.ComboBox

#End Region

End Class
