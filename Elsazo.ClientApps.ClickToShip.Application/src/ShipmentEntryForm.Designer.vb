Partial Class ShipmentEntryForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ShipmentEntryForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bsiNote = New DevExpress.XtraBars.BarStaticItem()
        Me.btnPrint = New DevExpress.XtraBars.BarButtonItem()
        Me.btnPreview = New DevExpress.XtraBars.BarButtonItem()
        Me.btnPickup = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCommercialInvoice = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDelete = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiNew = New DevExpress.XtraBars.BarButtonItem()
        Me.BarCheckItem1 = New DevExpress.XtraBars.BarCheckItem()
        Me.BarCheckItem2 = New DevExpress.XtraBars.BarCheckItem()
        Me.BarCheckItem3 = New DevExpress.XtraBars.BarCheckItem()
        Me.BarCheckItem4 = New DevExpress.XtraBars.BarCheckItem()
        Me.ctlShprNotShip = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.ctlShprNotDel = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.ctlRcvrNotShip = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemCheckEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.ctlRcvrNotDel = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemCheckEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.BarStaticItem2 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem3 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarLinkContainerItem1 = New DevExpress.XtraBars.BarLinkContainerItem()
        Me.txtWaybillNo = New DevExpress.XtraBars.BarStaticItem()
        Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem()
        Me.BarStaticItem4 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem5 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem6 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem7 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarSubItem2 = New DevExpress.XtraBars.BarSubItem()
        Me.btnSaveAndNew = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSaveAndClose = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSave = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonGroup2 = New DevExpress.XtraBars.BarButtonGroup()
        Me.btnNext = New DevExpress.XtraBars.BarButtonItem()
        Me.btnPrev = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSaveShipper = New DevExpress.XtraBars.BarCheckItem()
        Me.btnSaveReceiver = New DevExpress.XtraBars.BarCheckItem()
        Me.btnRatesCalculator = New DevExpress.XtraBars.BarButtonItem()
        Me.txtPrice = New DevExpress.XtraBars.BarStaticItem()
        Me.btnValidationError = New DevExpress.XtraBars.BarButtonItem()
        Me.rpShipmentEntry = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgEditingTools = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgPrinting = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgOtherServices = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemTextEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemCheckEdit5 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RibbonStatusBar1 = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.tlpShipmentEntry = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpRightside = New System.Windows.Forms.TableLayoutPanel()
        Me.gcBillingAccount = New DevExpress.XtraEditors.GroupControl()
        Me.tlpBillAccount = New System.Windows.Forms.TableLayoutPanel()
        Me.lstAccounts = New System.Windows.Forms.ComboBox()
        Me.AccountRecordBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblAccountNumber = New System.Windows.Forms.Label()
        Me.cmbPaymentMethod = New System.Windows.Forms.ComboBox()
        Me.WaybillRecordBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.PaymentMethodRecordBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblPaymentMethod = New System.Windows.Forms.Label()
        Me.gcShipmentInformation = New DevExpress.XtraEditors.GroupControl()
        Me.tlpShipmentInformation = New System.Windows.Forms.TableLayoutPanel()
        Me.txtShieldAmount = New System.Windows.Forms.TextBox()
        Me.cmbShieldCurrencies = New System.Windows.Forms.ComboBox()
        Me.ShieldCurrencyRecordBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.cmbProducts = New System.Windows.Forms.ComboBox()
        Me.ProductRecordBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblShipmentService = New System.Windows.Forms.Label()
        Me.txtShptComment = New System.Windows.Forms.TextBox()
        Me.lblRemarks = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.lblChgblWgt = New System.Windows.Forms.Label()
        Me.txtVolume = New System.Windows.Forms.TextBox()
        Me.lblTotalVolume = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtWeight = New System.Windows.Forms.TextBox()
        Me.lblWeight = New System.Windows.Forms.Label()
        Me.txtPieces = New System.Windows.Forms.TextBox()
        Me.lblPieces = New System.Windows.Forms.Label()
        Me.txtShptDescription = New System.Windows.Forms.TextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.cmbCustomsCurrency = New System.Windows.Forms.ComboBox()
        Me.CurrencyRecordBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.txtCustomsVlu = New System.Windows.Forms.TextBox()
        Me.lblCustomsValue = New System.Windows.Forms.Label()
        Me.cmbCODCurrency = New System.Windows.Forms.ComboBox()
        Me.CurrencyRecordBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.txtCODVlu = New System.Windows.Forms.TextBox()
        Me.lblCODValue = New System.Windows.Forms.Label()
        Me.lstServices = New System.Windows.Forms.CheckedListBox()
        Me.lblServices = New System.Windows.Forms.Label()
        Me.txtShipmentReference = New System.Windows.Forms.TextBox()
        Me.lblShipmentReference = New System.Windows.Forms.Label()
        Me.txtShipmentNumber = New System.Windows.Forms.TextBox()
        Me.lblShipmentNumber = New System.Windows.Forms.Label()
        Me.lblShieldValue = New System.Windows.Forms.Label()
        Me.tlpLeftSide = New System.Windows.Forms.TableLayoutPanel()
        Me.gcReceiverDetails = New DevExpress.XtraEditors.GroupControl()
        Me.tlpReceiverDetails = New System.Windows.Forms.TableLayoutPanel()
        Me._txtCnsgnInfo_11 = New System.Windows.Forms.TextBox()
        Me.txtUniCnsgnAddress = New System.Windows.Forms.TextBox()
        Me.chk_NotifyReceiverReceiving = New System.Windows.Forms.CheckBox()
        Me.chk_NotifyReceiverShipping = New System.Windows.Forms.CheckBox()
        Me.chk_SaveConsignee = New System.Windows.Forms.CheckBox()
        Me.lblReceiverEmail = New System.Windows.Forms.Label()
        Me.txtCnsgnAccount = New System.Windows.Forms.TextBox()
        Me.lblReceiverAccountNumber = New System.Windows.Forms.Label()
        Me._txtCnsgnInfo_10 = New System.Windows.Forms.TextBox()
        Me.lblReceiverFax = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.lblReceiverPhone2 = New System.Windows.Forms.Label()
        Me.txtRcptPhone1 = New System.Windows.Forms.TextBox()
        Me.lblReceiverPhone = New System.Windows.Forms.Label()
        Me._txtCnsgnInfo_5 = New System.Windows.Forms.TextBox()
        Me.lblReceiverPostCode = New System.Windows.Forms.Label()
        Me._txtCnsgnInfo_6 = New System.Windows.Forms.TextBox()
        Me.lblReceiverState = New System.Windows.Forms.Label()
        Me._txtCnsgnInfo_4 = New System.Windows.Forms.TextBox()
        Me.lblAddressLookup = New System.Windows.Forms.LinkLabel()
        Me.cmbCnsgnCountry = New System.Windows.Forms.ComboBox()
        Me.CountryRecordBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblReceiverCountry = New System.Windows.Forms.Label()
        Me.lblReceiverAddress = New System.Windows.Forms.Label()
        Me.txtUniCnsgnDeptComp = New System.Windows.Forms.TextBox()
        Me.lblReceiverContact = New System.Windows.Forms.Label()
        Me.txtUniCnsgnName = New System.Windows.Forms.TextBox()
        Me.lblConsName = New System.Windows.Forms.LinkLabel()
        Me.txtCnsgnRef = New System.Windows.Forms.TextBox()
        Me.lblReceiverReference = New System.Windows.Forms.Label()
        Me._txtCnsgnInfo_12 = New System.Windows.Forms.TextBox()
        Me.lblReceiverLookupID = New System.Windows.Forms.Label()
        Me.lblReceiverEORI = New System.Windows.Forms.Label()
        Me._txtCnsgnInfo_EORI = New System.Windows.Forms.TextBox()
        Me.lblShortCode = New System.Windows.Forms.Label()
        Me.txtShortCode = New System.Windows.Forms.TextBox()
        Me.gcShipperDetails = New DevExpress.XtraEditors.GroupControl()
        Me.tlpShipperDetails = New System.Windows.Forms.TableLayoutPanel()
        Me.llReference2 = New System.Windows.Forms.LinkLabel()
        Me.cmbShipperReferences2 = New System.Windows.Forms.ComboBox()
        Me.lblIOSS = New System.Windows.Forms.Label()
        Me._txtShprInfo_IOSS = New System.Windows.Forms.TextBox()
        Me._txtShprInfo_13 = New System.Windows.Forms.TextBox()
        Me.txtUniShprAddr = New System.Windows.Forms.TextBox()
        Me.lblShipperEmail = New System.Windows.Forms.Label()
        Me._txtShprInfo_8 = New System.Windows.Forms.TextBox()
        Me.lblShipperPostCode = New System.Windows.Forms.Label()
        Me._txtShprInfo_9 = New System.Windows.Forms.TextBox()
        Me.lblShipperState = New System.Windows.Forms.Label()
        Me._txtShprInfo_7 = New System.Windows.Forms.TextBox()
        Me.llShipperCity = New System.Windows.Forms.LinkLabel()
        Me.cmbShipperCountry = New System.Windows.Forms.ComboBox()
        Me.lblShipperCountry = New System.Windows.Forms.Label()
        Me.lblShipperAddress = New System.Windows.Forms.Label()
        Me._txtShprInfo_11 = New System.Windows.Forms.TextBox()
        Me.lblShipperPhone = New System.Windows.Forms.Label()
        Me.txtUniShprContName = New System.Windows.Forms.TextBox()
        Me.lblShipperContact = New System.Windows.Forms.Label()
        Me.cmbShipperDepartments = New System.Windows.Forms.ComboBox()
        Me.lblShipperDepartments = New System.Windows.Forms.Label()
        Me.cmbShipperReferences = New System.Windows.Forms.ComboBox()
        Me.llReference = New System.Windows.Forms.LinkLabel()
        Me.txtUniShprName = New System.Windows.Forms.TextBox()
        Me.lblShprName = New System.Windows.Forms.LinkLabel()
        Me.txtShprAcct = New System.Windows.Forms.TextBox()
        Me.lblShipperAccountNumber = New System.Windows.Forms.Label()
        Me.chk_NotifyShprDelivery = New System.Windows.Forms.CheckBox()
        Me.chk_NotifyShprShipping = New System.Windows.Forms.CheckBox()
        Me.chk_SaveShipper = New System.Windows.Forms.CheckBox()
        Me.lblShipperEORI = New System.Windows.Forms.Label()
        Me._txtShprInfo_EORI = New System.Windows.Forms.TextBox()
        Me.CountryRecordBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ServiceRecordBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ValidationProvider1 = New ValidationProvider()
        Me.BarButtonGroup1 = New DevExpress.XtraBars.BarButtonGroup()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpShipmentEntry.SuspendLayout()
        Me.tlpRightside.SuspendLayout()
        CType(Me.gcBillingAccount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcBillingAccount.SuspendLayout()
        Me.tlpBillAccount.SuspendLayout()
        CType(Me.AccountRecordBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaybillRecordBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PaymentMethodRecordBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcShipmentInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcShipmentInformation.SuspendLayout()
        Me.tlpShipmentInformation.SuspendLayout()
        CType(Me.ShieldCurrencyRecordBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductRecordBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CurrencyRecordBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CurrencyRecordBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpLeftSide.SuspendLayout()
        CType(Me.gcReceiverDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcReceiverDetails.SuspendLayout()
        Me.tlpReceiverDetails.SuspendLayout()
        CType(Me.CountryRecordBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcShipperDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcShipperDetails.SuspendLayout()
        Me.tlpShipperDetails.SuspendLayout()
        CType(Me.CountryRecordBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ServiceRecordBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl1
        '
        resources.ApplyResources(Me.RibbonControl1, "RibbonControl1")
        Me.RibbonControl1.Size = New System.Drawing.Size(1184, 143)
        Me.RibbonControl1.ApplicationIcon = My.Resources.Resources.new_shipment_32
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.bsiNote, Me.btnPrint, Me.btnPreview, Me.btnPickup, Me.btnCommercialInvoice, Me.btnDelete, Me.bbiNew, Me.BarCheckItem1, Me.BarCheckItem2, Me.BarCheckItem3, Me.BarCheckItem4, Me.ctlShprNotShip, Me.ctlShprNotDel, Me.ctlRcvrNotShip, Me.ctlRcvrNotDel, Me.BarStaticItem2, Me.BarStaticItem3, Me.BarLinkContainerItem1, Me.txtWaybillNo, Me.BarSubItem1, Me.BarStaticItem4, Me.BarStaticItem5, Me.BarStaticItem6, Me.BarStaticItem7, Me.BarSubItem2, Me.btnSaveAndNew, Me.btnSaveAndClose, Me.btnSave, Me.BarButtonGroup2, Me.btnNext, Me.btnPrev, Me.btnSaveShipper, Me.btnSaveReceiver, Me.btnRatesCalculator, Me.txtPrice, Me.btnValidationError})
        Me.RibbonControl1.MaxItemId = 58
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpShipmentEntry})
        Me.RibbonControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1, Me.RepositoryItemCheckEdit2, Me.RepositoryItemCheckEdit3, Me.RepositoryItemCheckEdit4, Me.RepositoryItemTextEdit1, Me.RepositoryItemTextEdit2, Me.RepositoryItemCheckEdit5})
        Me.RibbonControl1.ShowToolbarCustomizeItem = False
        Me.RibbonControl1.StatusBar = Me.RibbonStatusBar1
        Me.RibbonControl1.Toolbar.ItemLinks.Add(Me.btnNext)
        Me.RibbonControl1.Toolbar.ItemLinks.Add(Me.btnPrev)
        Me.RibbonControl1.Toolbar.ShowCustomizeItem = False
        '
        'bsiNote
        '
        resources.ApplyResources(Me.bsiNote, "bsiNote")
        Me.bsiNote.Id = 0
        Me.bsiNote.Name = "bsiNote"
        Me.bsiNote.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'btnPrint
        '
        resources.ApplyResources(Me.btnPrint, "btnPrint")
        Me.btnPrint.Id = 4
        Me.btnPrint.ItemShortcut = New DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.P))
        Me.btnPrint.LargeGlyph = My.Resources.Resources.print_and_preview_label_32
        Me.btnPrint.Name = "btnPrint"
        '
        'btnPreview
        '
        resources.ApplyResources(Me.btnPreview, "btnPreview")
        Me.btnPreview.Id = 5
        Me.btnPreview.ItemShortcut = New DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.V))
        Me.btnPreview.LargeGlyph = My.Resources.Resources.Preview_321
        Me.btnPreview.Name = "btnPreview"
        '
        'btnPickup
        '
        resources.ApplyResources(Me.btnPickup, "btnPickup")
        Me.btnPickup.Id = 6
        Me.btnPickup.ItemShortcut = New DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C))
        Me.btnPickup.LargeGlyph = My.Resources.Resources.schedule_pickup_32
        Me.btnPickup.Name = "btnPickup"
        '
        'btnCommercialInvoice
        '
        resources.ApplyResources(Me.btnCommercialInvoice, "btnCommercialInvoice")
        Me.btnCommercialInvoice.Id = 7
        Me.btnCommercialInvoice.ItemShortcut = New DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.I))
        Me.btnCommercialInvoice.LargeGlyph = My.Resources.Resources.commercial_invoice_32
        Me.btnCommercialInvoice.Name = "btnCommercialInvoice"
        '
        'btnDelete
        '
        resources.ApplyResources(Me.btnDelete, "btnDelete")
        Me.btnDelete.Id = 8
        Me.btnDelete.ItemShortcut = New DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D))
        Me.btnDelete.LargeGlyph = My.Resources.Resources.delet_shipment_32
        Me.btnDelete.Name = "btnDelete"
        '
        'bbiNew
        '
        resources.ApplyResources(Me.bbiNew, "bbiNew")
        Me.bbiNew.Id = 9
        Me.bbiNew.ItemShortcut = New DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.N))
        Me.bbiNew.LargeGlyph = My.Resources.Resources.new_shipment_321
        Me.bbiNew.Name = "bbiNew"
        '
        'BarCheckItem1
        '
        resources.ApplyResources(Me.BarCheckItem1, "BarCheckItem1")
        Me.BarCheckItem1.Id = 10
        Me.BarCheckItem1.Name = "BarCheckItem1"
        '
        'BarCheckItem2
        '
        resources.ApplyResources(Me.BarCheckItem2, "BarCheckItem2")
        Me.BarCheckItem2.Id = 11
        Me.BarCheckItem2.Name = "BarCheckItem2"
        '
        'BarCheckItem3
        '
        resources.ApplyResources(Me.BarCheckItem3, "BarCheckItem3")
        Me.BarCheckItem3.Id = 12
        Me.BarCheckItem3.Name = "BarCheckItem3"
        '
        'BarCheckItem4
        '
        resources.ApplyResources(Me.BarCheckItem4, "BarCheckItem4")
        Me.BarCheckItem4.Id = 13
        Me.BarCheckItem4.Name = "BarCheckItem4"
        '
        'ctlShprNotShip
        '
        resources.ApplyResources(Me.ctlShprNotShip, "ctlShprNotShip")
        Me.ctlShprNotShip.Edit = Me.RepositoryItemCheckEdit1
        Me.ctlShprNotShip.EditValue = False
        Me.ctlShprNotShip.Id = 16
        Me.ctlShprNotShip.Name = "ctlShprNotShip"
        Me.RepositoryItemCheckEdit1.Appearance.BackColor = CType(resources.GetObject("RepositoryItemCheckEdit1.Appearance.BackColor"), System.Drawing.Color)
        Me.RepositoryItemCheckEdit1.Appearance.Options.UseBackColor = True
        resources.ApplyResources(Me.RepositoryItemCheckEdit1, "RepositoryItemCheckEdit1")
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'ctlShprNotDel
        '
        resources.ApplyResources(Me.ctlShprNotDel, "ctlShprNotDel")
        Me.ctlShprNotDel.Edit = Me.RepositoryItemCheckEdit2
        Me.ctlShprNotDel.EditValue = False
        Me.ctlShprNotDel.Id = 17
        Me.ctlShprNotDel.Name = "ctlShprNotDel"
        Me.RepositoryItemCheckEdit2.Appearance.BackColor = CType(resources.GetObject("RepositoryItemCheckEdit2.Appearance.BackColor"), System.Drawing.Color)
        Me.RepositoryItemCheckEdit2.Appearance.Options.UseBackColor = True
        resources.ApplyResources(Me.RepositoryItemCheckEdit2, "RepositoryItemCheckEdit2")
        Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
        '
        'ctlRcvrNotShip
        '
        resources.ApplyResources(Me.ctlRcvrNotShip, "ctlRcvrNotShip")
        Me.ctlRcvrNotShip.Edit = Me.RepositoryItemCheckEdit3
        Me.ctlRcvrNotShip.EditValue = False
        Me.ctlRcvrNotShip.Id = 18
        Me.ctlRcvrNotShip.Name = "ctlRcvrNotShip"
        Me.RepositoryItemCheckEdit3.Appearance.BackColor = CType(resources.GetObject("RepositoryItemCheckEdit3.Appearance.BackColor"), System.Drawing.Color)
        Me.RepositoryItemCheckEdit3.Appearance.Options.UseBackColor = True
        resources.ApplyResources(Me.RepositoryItemCheckEdit3, "RepositoryItemCheckEdit3")
        Me.RepositoryItemCheckEdit3.Name = "RepositoryItemCheckEdit3"
        '
        'ctlRcvrNotDel
        '
        resources.ApplyResources(Me.ctlRcvrNotDel, "ctlRcvrNotDel")
        Me.ctlRcvrNotDel.Edit = Me.RepositoryItemCheckEdit4
        Me.ctlRcvrNotDel.EditValue = False
        Me.ctlRcvrNotDel.Id = 19
        Me.ctlRcvrNotDel.Name = "ctlRcvrNotDel"
        Me.RepositoryItemCheckEdit4.Appearance.BackColor = CType(resources.GetObject("RepositoryItemCheckEdit4.Appearance.BackColor"), System.Drawing.Color)
        Me.RepositoryItemCheckEdit4.Appearance.Options.UseBackColor = True
        resources.ApplyResources(Me.RepositoryItemCheckEdit4, "RepositoryItemCheckEdit4")
        Me.RepositoryItemCheckEdit4.Name = "RepositoryItemCheckEdit4"
        '
        'BarStaticItem2
        '
        resources.ApplyResources(Me.BarStaticItem2, "BarStaticItem2")
        Me.BarStaticItem2.Id = 20
        Me.BarStaticItem2.Name = "BarStaticItem2"
        Me.BarStaticItem2.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItem3
        '
        resources.ApplyResources(Me.BarStaticItem3, "BarStaticItem3")
        Me.BarStaticItem3.Id = 21
        Me.BarStaticItem3.Name = "BarStaticItem3"
        Me.BarStaticItem3.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarLinkContainerItem1
        '
        resources.ApplyResources(Me.BarLinkContainerItem1, "BarLinkContainerItem1")
        Me.BarLinkContainerItem1.Id = 24
        Me.BarLinkContainerItem1.Name = "BarLinkContainerItem1"
        '
        'txtWaybillNo
        '
        Me.txtWaybillNo.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        resources.ApplyResources(Me.txtWaybillNo, "txtWaybillNo")
        Me.txtWaybillNo.Id = 25
        Me.txtWaybillNo.ItemAppearance.Normal.Font = CType(resources.GetObject("txtWaybillNo.ItemAppearance.Normal.Font"), System.Drawing.Font)
        Me.txtWaybillNo.ItemAppearance.Normal.Options.UseFont = True
        Me.txtWaybillNo.Name = "txtWaybillNo"
        Me.txtWaybillNo.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarSubItem1
        '
        resources.ApplyResources(Me.BarSubItem1, "BarSubItem1")
        Me.BarSubItem1.Id = 26
        Me.BarSubItem1.LargeGlyph = My.Resources.Resources.Save_Blue_32_n_p
        Me.BarSubItem1.MenuAppearance.MenuBar.Options.UseBackColor = True
        Me.BarSubItem1.Name = "BarSubItem1"
        '
        'BarStaticItem4
        '
        resources.ApplyResources(Me.BarStaticItem4, "BarStaticItem4")
        Me.BarStaticItem4.Id = 27
        Me.BarStaticItem4.Name = "BarStaticItem4"
        Me.BarStaticItem4.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItem5
        '
        resources.ApplyResources(Me.BarStaticItem5, "BarStaticItem5")
        Me.BarStaticItem5.Id = 28
        Me.BarStaticItem5.Name = "BarStaticItem5"
        Me.BarStaticItem5.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItem6
        '
        resources.ApplyResources(Me.BarStaticItem6, "BarStaticItem6")
        Me.BarStaticItem6.Id = 29
        Me.BarStaticItem6.Name = "BarStaticItem6"
        Me.BarStaticItem6.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItem7
        '
        resources.ApplyResources(Me.BarStaticItem7, "BarStaticItem7")
        Me.BarStaticItem7.Id = 30
        Me.BarStaticItem7.Name = "BarStaticItem7"
        Me.BarStaticItem7.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarSubItem2
        '
        resources.ApplyResources(Me.BarSubItem2, "BarSubItem2")
        Me.BarSubItem2.Id = 38
        Me.BarSubItem2.Name = "BarSubItem2"
        '
        'btnSaveAndNew
        '
        resources.ApplyResources(Me.btnSaveAndNew, "btnSaveAndNew")
        Me.btnSaveAndNew.Id = 46
        Me.btnSaveAndNew.ItemShortcut = New DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.A))
        Me.btnSaveAndNew.LargeGlyph = My.Resources.Resources.save_and_new_32
        Me.btnSaveAndNew.Name = "btnSaveAndNew"
        '
        'btnSaveAndClose
        '
        resources.ApplyResources(Me.btnSaveAndClose, "btnSaveAndClose")
        Me.btnSaveAndClose.Id = 47
        Me.btnSaveAndClose.ItemShortcut = New DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.X))
        Me.btnSaveAndClose.LargeGlyph = My.Resources.Resources.save_and_close_32
        Me.btnSaveAndClose.Name = "btnSaveAndClose"
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Id = 48
        Me.btnSave.ItemShortcut = New DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S))
        Me.btnSave.LargeGlyph = My.Resources.Resources.save_32
        Me.btnSave.Name = "btnSave"
        '
        'BarButtonGroup2
        '
        Me.BarButtonGroup2.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        resources.ApplyResources(Me.BarButtonGroup2, "BarButtonGroup2")
        Me.BarButtonGroup2.Id = 50
        Me.BarButtonGroup2.Name = "BarButtonGroup2"
        '
        'btnNext
        '
        resources.ApplyResources(Me.btnNext, "btnNext")
        Me.btnNext.Glyph = My.Resources.Resources.Green_Arrow_Down_16_n_p
        Me.btnNext.Id = 51
        Me.btnNext.Name = "btnNext"
        '
        'btnPrev
        '
        resources.ApplyResources(Me.btnPrev, "btnPrev")
        Me.btnPrev.Glyph = My.Resources.Resources.Green_Arrow_Up_16_n_p
        Me.btnPrev.Id = 52
        Me.btnPrev.Name = "btnPrev"
        '
        'btnSaveShipper
        '
        resources.ApplyResources(Me.btnSaveShipper, "btnSaveShipper")
        Me.btnSaveShipper.Glyph = My.Resources.Resources.Save_Green_32_n_p
        Me.btnSaveShipper.Id = 53
        Me.btnSaveShipper.LargeGlyph = My.Resources.Resources.Save_Blue_32_n_p
        Me.btnSaveShipper.Name = "btnSaveShipper"
        '
        'btnSaveReceiver
        '
        resources.ApplyResources(Me.btnSaveReceiver, "btnSaveReceiver")
        Me.btnSaveReceiver.Id = 54
        Me.btnSaveReceiver.LargeGlyph = My.Resources.Resources.Save_Blue_32_n_p
        Me.btnSaveReceiver.Name = "btnSaveReceiver"
        '
        'btnRatesCalculator
        '
        resources.ApplyResources(Me.btnRatesCalculator, "btnRatesCalculator")
        Me.btnRatesCalculator.Id = 55
        Me.btnRatesCalculator.ItemShortcut = New DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.R))
        Me.btnRatesCalculator.LargeGlyph = My.Resources.Resources.calculate_rates_322
        Me.btnRatesCalculator.Name = "btnRatesCalculator"
        '
        'txtPrice
        '
        Me.txtPrice.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        resources.ApplyResources(Me.txtPrice, "txtPrice")
        Me.txtPrice.Id = 56
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'btnValidationError
        '
        resources.ApplyResources(Me.btnValidationError, "btnValidationError")
        Me.btnValidationError.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.btnValidationError.Glyph = My.Resources.Resources.Red_Delete_32_n_p
        Me.btnValidationError.Id = 57
        Me.btnValidationError.Name = "btnValidationError"
        Me.btnValidationError.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'rpShipmentEntry
        '
        Me.rpShipmentEntry.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgEditingTools, Me.rpgPrinting, Me.rpgOtherServices})
        Me.rpShipmentEntry.Name = "rpShipmentEntry"
        resources.ApplyResources(Me.rpShipmentEntry, "rpShipmentEntry")
        '
        'rpgEditingTools
        '
        Me.rpgEditingTools.ItemLinks.Add(Me.btnSaveAndNew)
        Me.rpgEditingTools.ItemLinks.Add(Me.btnSaveAndClose)
        Me.rpgEditingTools.ItemLinks.Add(Me.btnDelete)
        Me.rpgEditingTools.ItemLinks.Add(Me.bbiNew)
        Me.rpgEditingTools.Name = "rpgEditingTools"
        Me.rpgEditingTools.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgEditingTools, "rpgEditingTools")
        '
        'rpgPrinting
        '
        Me.rpgPrinting.ItemLinks.Add(Me.btnPrint)
        Me.rpgPrinting.ItemLinks.Add(Me.btnPreview)
        Me.rpgPrinting.Name = "rpgPrinting"
        Me.rpgPrinting.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgPrinting, "rpgPrinting")
        '
        'rpgOtherServices
        '
        Me.rpgOtherServices.ItemLinks.Add(Me.btnPickup)
        Me.rpgOtherServices.ItemLinks.Add(Me.btnCommercialInvoice)
        Me.rpgOtherServices.ItemLinks.Add(Me.btnRatesCalculator)
        Me.rpgOtherServices.Name = "rpgOtherServices"
        Me.rpgOtherServices.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgOtherServices, "rpgOtherServices")
        '
        'RepositoryItemTextEdit1
        '
        resources.ApplyResources(Me.RepositoryItemTextEdit1, "RepositoryItemTextEdit1")
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'RepositoryItemTextEdit2
        '
        resources.ApplyResources(Me.RepositoryItemTextEdit2, "RepositoryItemTextEdit2")
        Me.RepositoryItemTextEdit2.Name = "RepositoryItemTextEdit2"
        '
        'RepositoryItemCheckEdit5
        '
        resources.ApplyResources(Me.RepositoryItemCheckEdit5, "RepositoryItemCheckEdit5")
        Me.RepositoryItemCheckEdit5.Name = "RepositoryItemCheckEdit5"
        '
        'RibbonStatusBar1
        '
        Me.RibbonStatusBar1.ItemLinks.Add(Me.bsiNote)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.btnValidationError)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.txtPrice)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.txtWaybillNo)
        resources.ApplyResources(Me.RibbonStatusBar1, "RibbonStatusBar1")
        Me.RibbonStatusBar1.Size = New System.Drawing.Size(1184, 31)
        Me.RibbonStatusBar1.Name = "RibbonStatusBar1"
        Me.RibbonStatusBar1.Ribbon = Me.RibbonControl1
        '
        'tlpShipmentEntry
        '
        resources.ApplyResources(Me.tlpShipmentEntry, "tlpShipmentEntry")
        Me.tlpShipmentEntry.Controls.Add(Me.tlpRightside, 1, 0)
        Me.tlpShipmentEntry.Controls.Add(Me.tlpLeftSide, 0, 0)
        Me.tlpShipmentEntry.Name = "tlpShipmentEntry"
        '
        'tlpRightside
        '
        resources.ApplyResources(Me.tlpRightside, "tlpRightside")
        Me.tlpRightside.Controls.Add(Me.gcBillingAccount, 0, 0)
        Me.tlpRightside.Controls.Add(Me.gcShipmentInformation, 0, 1)
        Me.tlpRightside.Name = "tlpRightside"
        '
        'gcBillingAccount
        '
        Me.gcBillingAccount.AppearanceCaption.Options.UseTextOptions = True
        Me.gcBillingAccount.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gcBillingAccount.Controls.Add(Me.tlpBillAccount)
        resources.ApplyResources(Me.gcBillingAccount, "gcBillingAccount")
        Me.gcBillingAccount.Name = "gcBillingAccount"
        '
        'tlpBillAccount
        '
        resources.ApplyResources(Me.tlpBillAccount, "tlpBillAccount")
        Me.tlpBillAccount.Controls.Add(Me.lstAccounts, 1, 1)
        Me.tlpBillAccount.Controls.Add(Me.lblAccountNumber, 0, 1)
        Me.tlpBillAccount.Controls.Add(Me.cmbPaymentMethod, 1, 0)
        Me.tlpBillAccount.Controls.Add(Me.lblPaymentMethod, 0, 0)
        Me.tlpBillAccount.Name = "tlpBillAccount"
        '
        'lstAccounts
        '
        Me.lstAccounts.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.lstAccounts.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.lstAccounts.DataSource = Me.AccountRecordBindingSource
        Me.lstAccounts.DisplayMember = "Number"
        resources.ApplyResources(Me.lstAccounts, "lstAccounts")
        Me.lstAccounts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstAccounts.FormattingEnabled = True
        Me.lstAccounts.Name = "lstAccounts"
        Me.lstAccounts.Tag = "1"
        Me.lstAccounts.ValueMember = "Number"
        '
        'AccountRecordBindingSource
        '
        Me.AccountRecordBindingSource.DataSource = GetType(Global.Elsazo.ClientApps.ClickToShip.Lib.DataEntities.AccountRecord)
        '
        'lblAccountNumber
        '
        resources.ApplyResources(Me.lblAccountNumber, "lblAccountNumber")
        Me.lblAccountNumber.Name = "lblAccountNumber"
        '
        'cmbPaymentMethod
        '
        Me.cmbPaymentMethod.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.WaybillRecordBindingSource, "Payment_method", True))
        Me.cmbPaymentMethod.DataSource = Me.PaymentMethodRecordBindingSource
        Me.cmbPaymentMethod.DisplayMember = "Method_Description"
        resources.ApplyResources(Me.cmbPaymentMethod, "cmbPaymentMethod")
        Me.cmbPaymentMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaymentMethod.FormattingEnabled = True
        Me.cmbPaymentMethod.Name = "cmbPaymentMethod"
        Me.cmbPaymentMethod.ValueMember = "Id"
        '
        'WaybillRecordBindingSource
        '
        Me.WaybillRecordBindingSource.DataSource = GetType(Global.Elsazo.ClientApps.ClickToShip.Lib.DataEntities.WaybillRecord)
        '
        'PaymentMethodRecordBindingSource
        '
        Me.PaymentMethodRecordBindingSource.DataSource = GetType(Global.Elsazo.ClientApps.ClickToShip.Lib.DataEntities.PaymentMethodRecord)
        '
        'lblPaymentMethod
        '
        resources.ApplyResources(Me.lblPaymentMethod, "lblPaymentMethod")
        Me.lblPaymentMethod.Name = "lblPaymentMethod"
        '
        'gcShipmentInformation
        '
        Me.gcShipmentInformation.AppearanceCaption.Options.UseTextOptions = True
        Me.gcShipmentInformation.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gcShipmentInformation.Controls.Add(Me.tlpShipmentInformation)
        resources.ApplyResources(Me.gcShipmentInformation, "gcShipmentInformation")
        Me.gcShipmentInformation.Name = "gcShipmentInformation"
        '
        'tlpShipmentInformation
        '
        resources.ApplyResources(Me.tlpShipmentInformation, "tlpShipmentInformation")
        Me.tlpShipmentInformation.Controls.Add(Me.txtShieldAmount, 1, 6)
        Me.tlpShipmentInformation.Controls.Add(Me.cmbShieldCurrencies, 2, 6)
        Me.tlpShipmentInformation.Controls.Add(Me.cmbProducts, 1, 2)
        Me.tlpShipmentInformation.Controls.Add(Me.lblShipmentService, 0, 2)
        Me.tlpShipmentInformation.Controls.Add(Me.txtShptComment, 1, 12)
        Me.tlpShipmentInformation.Controls.Add(Me.lblRemarks, 0, 12)
        Me.tlpShipmentInformation.Controls.Add(Me.TextBox2, 1, 11)
        Me.tlpShipmentInformation.Controls.Add(Me.lblChgblWgt, 0, 11)
        Me.tlpShipmentInformation.Controls.Add(Me.txtVolume, 1, 10)
        Me.tlpShipmentInformation.Controls.Add(Me.lblTotalVolume, 0, 10)
        Me.tlpShipmentInformation.Controls.Add(Me.Label1, 2, 9)
        Me.tlpShipmentInformation.Controls.Add(Me.txtWeight, 1, 9)
        Me.tlpShipmentInformation.Controls.Add(Me.lblWeight, 0, 9)
        Me.tlpShipmentInformation.Controls.Add(Me.txtPieces, 1, 8)
        Me.tlpShipmentInformation.Controls.Add(Me.lblPieces, 0, 8)
        Me.tlpShipmentInformation.Controls.Add(Me.txtShptDescription, 1, 7)
        Me.tlpShipmentInformation.Controls.Add(Me.lblDescription, 0, 7)
        Me.tlpShipmentInformation.Controls.Add(Me.cmbCustomsCurrency, 2, 5)
        Me.tlpShipmentInformation.Controls.Add(Me.txtCustomsVlu, 1, 5)
        Me.tlpShipmentInformation.Controls.Add(Me.lblCustomsValue, 0, 5)
        Me.tlpShipmentInformation.Controls.Add(Me.cmbCODCurrency, 2, 4)
        Me.tlpShipmentInformation.Controls.Add(Me.txtCODVlu, 1, 4)
        Me.tlpShipmentInformation.Controls.Add(Me.lblCODValue, 0, 4)
        Me.tlpShipmentInformation.Controls.Add(Me.lstServices, 1, 3)
        Me.tlpShipmentInformation.Controls.Add(Me.lblServices, 0, 3)
        Me.tlpShipmentInformation.Controls.Add(Me.txtShipmentReference, 1, 1)
        Me.tlpShipmentInformation.Controls.Add(Me.lblShipmentReference, 0, 1)
        Me.tlpShipmentInformation.Controls.Add(Me.txtShipmentNumber, 1, 0)
        Me.tlpShipmentInformation.Controls.Add(Me.lblShipmentNumber, 0, 0)
        Me.tlpShipmentInformation.Controls.Add(Me.lblShieldValue, 0, 6)
        Me.tlpShipmentInformation.Name = "tlpShipmentInformation"
        '
        'txtShieldAmount
        '
        Me.txtShieldAmount.AcceptsReturn = True
        Me.txtShieldAmount.BackColor = System.Drawing.SystemColors.Window
        Me.txtShieldAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtShieldAmount, "txtShieldAmount")
        Me.txtShieldAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtShieldAmount.Name = "txtShieldAmount"
        Me.txtShieldAmount.Tag = ""
        '
        'cmbShieldCurrencies
        '
        resources.ApplyResources(Me.cmbShieldCurrencies, "cmbShieldCurrencies")
        Me.cmbShieldCurrencies.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.WaybillRecordBindingSource, "ShieldCurrency", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cmbShieldCurrencies.DataSource = Me.ShieldCurrencyRecordBindingSource
        Me.cmbShieldCurrencies.DisplayMember = "Id"
        Me.cmbShieldCurrencies.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShieldCurrencies.FormattingEnabled = True
        Me.cmbShieldCurrencies.Name = "cmbShieldCurrencies"
        Me.cmbShieldCurrencies.ValueMember = "Id"
        '
        'ShieldCurrencyRecordBindingSource
        '
        Me.ShieldCurrencyRecordBindingSource.DataSource = GetType(Global.Elsazo.ClientApps.ClickToShip.Lib.DataEntities.CurrencyRecord)
        '
        'cmbProducts
        '
        Me.tlpShipmentInformation.SetColumnSpan(Me.cmbProducts, 2)
        Me.cmbProducts.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.WaybillRecordBindingSource, "Product", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cmbProducts.DataSource = Me.ProductRecordBindingSource
        Me.cmbProducts.DisplayMember = "Product_Name"
        Me.cmbProducts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProducts.FormattingEnabled = True
        resources.ApplyResources(Me.cmbProducts, "cmbProducts")
        Me.cmbProducts.Name = "cmbProducts"
        Me.cmbProducts.Tag = "1"
        Me.cmbProducts.ValueMember = "Product_Code"
        '
        'ProductRecordBindingSource
        '
        Me.ProductRecordBindingSource.DataSource = GetType(Global.Elsazo.ClientApps.ClickToShip.Lib.DataEntities.ProductRecord)
        '
        'lblShipmentService
        '
        resources.ApplyResources(Me.lblShipmentService, "lblShipmentService")
        Me.lblShipmentService.BackColor = System.Drawing.Color.Transparent
        Me.lblShipmentService.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShipmentService.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShipmentService.Name = "lblShipmentService"
        '
        'txtShptComment
        '
        Me.txtShptComment.AcceptsReturn = True
        Me.txtShptComment.BackColor = System.Drawing.SystemColors.Window
        Me.tlpShipmentInformation.SetColumnSpan(Me.txtShptComment, 2)
        Me.txtShptComment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtShptComment.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Comments", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtShptComment, "txtShptComment")
        Me.txtShptComment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtShptComment.Name = "txtShptComment"
        Me.txtShptComment.Tag = "WBShpt"
        '
        'lblRemarks
        '
        resources.ApplyResources(Me.lblRemarks, "lblRemarks")
        Me.lblRemarks.BackColor = System.Drawing.Color.Transparent
        Me.lblRemarks.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRemarks.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRemarks.Name = "lblRemarks"
        '
        'TextBox2
        '
        Me.TextBox2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Chargeable_Weight", True))
        resources.ApplyResources(Me.TextBox2, "TextBox2")
        Me.TextBox2.ForeColor = System.Drawing.Color.Red
        Me.TextBox2.Name = "TextBox2"
        '
        'lblChgblWgt
        '
        resources.ApplyResources(Me.lblChgblWgt, "lblChgblWgt")
        Me.lblChgblWgt.Name = "lblChgblWgt"
        '
        'txtVolume
        '
        Me.txtVolume.AcceptsReturn = True
        Me.txtVolume.BackColor = System.Drawing.SystemColors.Window
        Me.txtVolume.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVolume.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Shpt_Volume", True))
        resources.ApplyResources(Me.txtVolume, "txtVolume")
        Me.txtVolume.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVolume.Name = "txtVolume"
        '
        'lblTotalVolume
        '
        resources.ApplyResources(Me.lblTotalVolume, "lblTotalVolume")
        Me.lblTotalVolume.Name = "lblTotalVolume"
        Me.lblTotalVolume.TabStop = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Weight_Unit", True))
        Me.Label1.Name = "Label1"
        '
        'txtWeight
        '
        Me.txtWeight.BackColor = System.Drawing.SystemColors.Window
        Me.txtWeight.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWeight.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Shpt_Weight", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtWeight, "txtWeight")
        Me.txtWeight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWeight.Name = "txtWeight"
        Me.txtWeight.Tag = ""
        '
        'lblWeight
        '
        resources.ApplyResources(Me.lblWeight, "lblWeight")
        Me.lblWeight.BackColor = System.Drawing.Color.Transparent
        Me.lblWeight.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWeight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWeight.Name = "lblWeight"
        '
        'txtPieces
        '
        Me.txtPieces.BackColor = System.Drawing.SystemColors.Window
        Me.txtPieces.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPieces.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "No_of_Pieces", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtPieces, "txtPieces")
        Me.txtPieces.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPieces.Name = "txtPieces"
        Me.txtPieces.Tag = ""
        '
        'lblPieces
        '
        resources.ApplyResources(Me.lblPieces, "lblPieces")
        Me.lblPieces.BackColor = System.Drawing.Color.Transparent
        Me.lblPieces.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPieces.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPieces.Name = "lblPieces"
        '
        'txtShptDescription
        '
        Me.txtShptDescription.AcceptsReturn = True
        Me.txtShptDescription.BackColor = System.Drawing.SystemColors.Window
        Me.tlpShipmentInformation.SetColumnSpan(Me.txtShptDescription, 2)
        Me.txtShptDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtShptDescription.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Description_Of_Goods", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtShptDescription, "txtShptDescription")
        Me.txtShptDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtShptDescription.Name = "txtShptDescription"
        Me.txtShptDescription.Tag = "1"
        '
        'lblDescription
        '
        resources.ApplyResources(Me.lblDescription, "lblDescription")
        Me.lblDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDescription.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDescription.Name = "lblDescription"
        '
        'cmbCustomsCurrency
        '
        resources.ApplyResources(Me.cmbCustomsCurrency, "cmbCustomsCurrency")
        Me.cmbCustomsCurrency.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.WaybillRecordBindingSource, "Customs_Currency", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cmbCustomsCurrency.DataSource = Me.CurrencyRecordBindingSource
        Me.cmbCustomsCurrency.DisplayMember = "Id"
        Me.cmbCustomsCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCustomsCurrency.FormattingEnabled = True
        Me.cmbCustomsCurrency.Name = "cmbCustomsCurrency"
        Me.cmbCustomsCurrency.ValueMember = "Id"
        '
        'CurrencyRecordBindingSource
        '
        Me.CurrencyRecordBindingSource.DataSource = GetType(Global.Elsazo.ClientApps.ClickToShip.Lib.DataEntities.CurrencyRecord)
        '
        'txtCustomsVlu
        '
        Me.txtCustomsVlu.AcceptsReturn = True
        Me.txtCustomsVlu.BackColor = System.Drawing.SystemColors.Window
        Me.txtCustomsVlu.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtCustomsVlu, "txtCustomsVlu")
        Me.txtCustomsVlu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCustomsVlu.Name = "txtCustomsVlu"
        Me.txtCustomsVlu.Tag = ""
        '
        'lblCustomsValue
        '
        resources.ApplyResources(Me.lblCustomsValue, "lblCustomsValue")
        Me.lblCustomsValue.BackColor = System.Drawing.Color.Transparent
        Me.lblCustomsValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCustomsValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCustomsValue.Name = "lblCustomsValue"
        '
        'cmbCODCurrency
        '
        resources.ApplyResources(Me.cmbCODCurrency, "cmbCODCurrency")
        Me.cmbCODCurrency.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.WaybillRecordBindingSource, "COD_Currency", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cmbCODCurrency.DataSource = Me.CurrencyRecordBindingSource1
        Me.cmbCODCurrency.DisplayMember = "Id"
        Me.cmbCODCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCODCurrency.DropDownWidth = 146
        Me.cmbCODCurrency.FormattingEnabled = True
        Me.cmbCODCurrency.Name = "cmbCODCurrency"
        Me.cmbCODCurrency.ValueMember = "Id"
        '
        'CurrencyRecordBindingSource1
        '
        Me.CurrencyRecordBindingSource1.DataSource = GetType(Global.Elsazo.ClientApps.ClickToShip.Lib.DataEntities.CurrencyRecord)
        '
        'txtCODVlu
        '
        Me.txtCODVlu.AcceptsReturn = True
        Me.txtCODVlu.BackColor = System.Drawing.SystemColors.Window
        Me.txtCODVlu.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtCODVlu, "txtCODVlu")
        Me.txtCODVlu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCODVlu.Name = "txtCODVlu"
        '
        'lblCODValue
        '
        resources.ApplyResources(Me.lblCODValue, "lblCODValue")
        Me.lblCODValue.BackColor = System.Drawing.Color.Transparent
        Me.lblCODValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCODValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCODValue.Name = "lblCODValue"
        '
        'lstServices
        '
        Me.tlpShipmentInformation.SetColumnSpan(Me.lstServices, 2)
        resources.ApplyResources(Me.lstServices, "lstServices")
        Me.lstServices.FormattingEnabled = True
        Me.lstServices.Name = "lstServices"
        '
        'lblServices
        '
        resources.ApplyResources(Me.lblServices, "lblServices")
        Me.lblServices.BackColor = System.Drawing.Color.Transparent
        Me.lblServices.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblServices.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblServices.Name = "lblServices"
        '
        'txtShipmentReference
        '
        Me.txtShipmentReference.AcceptsReturn = True
        Me.txtShipmentReference.BackColor = System.Drawing.SystemColors.Window
        Me.tlpShipmentInformation.SetColumnSpan(Me.txtShipmentReference, 2)
        Me.txtShipmentReference.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtShipmentReference.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Waybill_Ref", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtShipmentReference, "txtShipmentReference")
        Me.txtShipmentReference.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtShipmentReference.Name = "txtShipmentReference"
        Me.txtShipmentReference.Tag = "WBShpt"
        '
        'lblShipmentReference
        '
        resources.ApplyResources(Me.lblShipmentReference, "lblShipmentReference")
        Me.lblShipmentReference.BackColor = System.Drawing.Color.Transparent
        Me.lblShipmentReference.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShipmentReference.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShipmentReference.Name = "lblShipmentReference"
        '
        'txtShipmentNumber
        '
        Me.tlpShipmentInformation.SetColumnSpan(Me.txtShipmentNumber, 2)
        Me.txtShipmentNumber.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Waybill_No", True))
        resources.ApplyResources(Me.txtShipmentNumber, "txtShipmentNumber")
        Me.txtShipmentNumber.Name = "txtShipmentNumber"
        '
        'lblShipmentNumber
        '
        resources.ApplyResources(Me.lblShipmentNumber, "lblShipmentNumber")
        Me.lblShipmentNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblShipmentNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShipmentNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShipmentNumber.Name = "lblShipmentNumber"
        '
        'lblShieldValue
        '
        resources.ApplyResources(Me.lblShieldValue, "lblShieldValue")
        Me.lblShieldValue.Name = "lblShieldValue"
        '
        'tlpLeftSide
        '
        resources.ApplyResources(Me.tlpLeftSide, "tlpLeftSide")
        Me.tlpLeftSide.Controls.Add(Me.gcReceiverDetails, 0, 1)
        Me.tlpLeftSide.Controls.Add(Me.gcShipperDetails, 0, 0)
        Me.tlpLeftSide.Name = "tlpLeftSide"
        '
        'gcReceiverDetails
        '
        Me.gcReceiverDetails.AppearanceCaption.Options.UseTextOptions = True
        Me.gcReceiverDetails.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gcReceiverDetails.Controls.Add(Me.tlpReceiverDetails)
        resources.ApplyResources(Me.gcReceiverDetails, "gcReceiverDetails")
        Me.gcReceiverDetails.Name = "gcReceiverDetails"
        '
        'tlpReceiverDetails
        '
        resources.ApplyResources(Me.tlpReceiverDetails, "tlpReceiverDetails")
        Me.tlpReceiverDetails.Controls.Add(Me._txtCnsgnInfo_11, 1, 7)
        Me.tlpReceiverDetails.Controls.Add(Me.txtUniCnsgnAddress, 1, 2)
        Me.tlpReceiverDetails.Controls.Add(Me.lblReceiverEmail, 0, 7)
        Me.tlpReceiverDetails.Controls.Add(Me.txtCnsgnAccount, 4, 6)
        Me.tlpReceiverDetails.Controls.Add(Me.lblReceiverAccountNumber, 3, 6)
        Me.tlpReceiverDetails.Controls.Add(Me._txtCnsgnInfo_10, 1, 6)
        Me.tlpReceiverDetails.Controls.Add(Me.lblReceiverFax, 0, 6)
        Me.tlpReceiverDetails.Controls.Add(Me.TextBox1, 4, 5)
        Me.tlpReceiverDetails.Controls.Add(Me.lblReceiverPhone2, 3, 5)
        Me.tlpReceiverDetails.Controls.Add(Me.txtRcptPhone1, 1, 5)
        Me.tlpReceiverDetails.Controls.Add(Me.lblReceiverPhone, 0, 5)
        Me.tlpReceiverDetails.Controls.Add(Me._txtCnsgnInfo_5, 4, 4)
        Me.tlpReceiverDetails.Controls.Add(Me.lblReceiverPostCode, 3, 4)
        Me.tlpReceiverDetails.Controls.Add(Me._txtCnsgnInfo_6, 1, 4)
        Me.tlpReceiverDetails.Controls.Add(Me.lblReceiverState, 0, 4)
        Me.tlpReceiverDetails.Controls.Add(Me._txtCnsgnInfo_4, 4, 3)
        Me.tlpReceiverDetails.Controls.Add(Me.lblAddressLookup, 3, 3)
        Me.tlpReceiverDetails.Controls.Add(Me.cmbCnsgnCountry, 1, 3)
        Me.tlpReceiverDetails.Controls.Add(Me.lblReceiverCountry, 0, 3)
        Me.tlpReceiverDetails.Controls.Add(Me.lblReceiverAddress, 0, 2)
        Me.tlpReceiverDetails.Controls.Add(Me.txtUniCnsgnDeptComp, 4, 1)
        Me.tlpReceiverDetails.Controls.Add(Me.lblReceiverContact, 3, 1)
        Me.tlpReceiverDetails.Controls.Add(Me.txtUniCnsgnName, 1, 1)
        Me.tlpReceiverDetails.Controls.Add(Me.lblConsName, 0, 1)
        Me.tlpReceiverDetails.Controls.Add(Me.txtCnsgnRef, 4, 0)
        Me.tlpReceiverDetails.Controls.Add(Me.lblReceiverReference, 3, 0)
        Me.tlpReceiverDetails.Controls.Add(Me._txtCnsgnInfo_12, 1, 0)
        Me.tlpReceiverDetails.Controls.Add(Me.lblReceiverLookupID, 0, 0)
        Me.tlpReceiverDetails.Controls.Add(Me.lblReceiverEORI, 3, 8)
        Me.tlpReceiverDetails.Controls.Add(Me._txtCnsgnInfo_EORI, 4, 8)
        Me.tlpReceiverDetails.Controls.Add(Me.lblShortCode, 0, 8)
        Me.tlpReceiverDetails.Controls.Add(Me.txtShortCode, 1, 8)
        Me.tlpReceiverDetails.Controls.Add(Me.chk_SaveConsignee, 0, 9)
        Me.tlpReceiverDetails.Controls.Add(Me.chk_NotifyReceiverShipping, 0, 11)
        Me.tlpReceiverDetails.Controls.Add(Me.chk_NotifyReceiverReceiving, 3, 11)
        Me.tlpReceiverDetails.Name = "tlpReceiverDetails"
        '
        '_txtCnsgnInfo_11
        '
        Me._txtCnsgnInfo_11.AcceptsReturn = True
        Me._txtCnsgnInfo_11.BackColor = System.Drawing.SystemColors.Window
        Me.tlpReceiverDetails.SetColumnSpan(Me._txtCnsgnInfo_11, 4)
        Me._txtCnsgnInfo_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCnsgnInfo_11.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Rcpt_Email", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me._txtCnsgnInfo_11, "_txtCnsgnInfo_11")
        Me._txtCnsgnInfo_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCnsgnInfo_11.Name = "_txtCnsgnInfo_11"
        Me._txtCnsgnInfo_11.Tag = "128"
        '
        'txtUniCnsgnAddress
        '
        Me.tlpReceiverDetails.SetColumnSpan(Me.txtUniCnsgnAddress, 4)
        Me.txtUniCnsgnAddress.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Rcpt_Addr1", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtUniCnsgnAddress, "txtUniCnsgnAddress")
        Me.txtUniCnsgnAddress.Name = "txtUniCnsgnAddress"
        Me.txtUniCnsgnAddress.Tag = ""
        '
        'chk_NotifyReceiverReceiving
        '
        resources.ApplyResources(Me.chk_NotifyReceiverReceiving, "chk_NotifyReceiverReceiving")
        Me.tlpReceiverDetails.SetColumnSpan(Me.chk_NotifyReceiverReceiving, 2)
        Me.chk_NotifyReceiverReceiving.Name = "chk_NotifyReceiverReceiving"
        Me.chk_NotifyReceiverReceiving.UseVisualStyleBackColor = True
        '
        'chk_NotifyReceiverShipping
        '
        resources.ApplyResources(Me.chk_NotifyReceiverShipping, "chk_NotifyReceiverShipping")
        Me.tlpReceiverDetails.SetColumnSpan(Me.chk_NotifyReceiverShipping, 2)
        Me.chk_NotifyReceiverShipping.Name = "chk_NotifyReceiverShipping"
        Me.chk_NotifyReceiverShipping.UseVisualStyleBackColor = True
        '
        'chk_SaveConsignee
        '
        resources.ApplyResources(Me.chk_SaveConsignee, "chk_SaveConsignee")
        Me.tlpReceiverDetails.SetColumnSpan(Me.chk_SaveConsignee, 2)
        Me.chk_SaveConsignee.Name = "chk_SaveConsignee"
        Me.chk_SaveConsignee.UseVisualStyleBackColor = True
        '
        'lblReceiverEmail
        '
        resources.ApplyResources(Me.lblReceiverEmail, "lblReceiverEmail")
        Me.lblReceiverEmail.BackColor = System.Drawing.Color.Transparent
        Me.lblReceiverEmail.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReceiverEmail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblReceiverEmail.Name = "lblReceiverEmail"
        '
        'txtCnsgnAccount
        '
        Me.txtCnsgnAccount.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Rcpt_Acct_No", True))
        resources.ApplyResources(Me.txtCnsgnAccount, "txtCnsgnAccount")
        Me.txtCnsgnAccount.Name = "txtCnsgnAccount"
        '
        'lblReceiverAccountNumber
        '
        resources.ApplyResources(Me.lblReceiverAccountNumber, "lblReceiverAccountNumber")
        Me.lblReceiverAccountNumber.Name = "lblReceiverAccountNumber"
        '
        '_txtCnsgnInfo_10
        '
        Me._txtCnsgnInfo_10.AcceptsReturn = True
        Me._txtCnsgnInfo_10.BackColor = System.Drawing.SystemColors.Window
        Me._txtCnsgnInfo_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCnsgnInfo_10.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Rcpt_Fax", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me._txtCnsgnInfo_10, "_txtCnsgnInfo_10")
        Me._txtCnsgnInfo_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCnsgnInfo_10.Name = "_txtCnsgnInfo_10"
        Me._txtCnsgnInfo_10.Tag = "Waybill"
        '
        'lblReceiverFax
        '
        resources.ApplyResources(Me.lblReceiverFax, "lblReceiverFax")
        Me.lblReceiverFax.BackColor = System.Drawing.Color.Transparent
        Me.lblReceiverFax.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReceiverFax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblReceiverFax.Name = "lblReceiverFax"
        '
        'TextBox1
        '
        Me.TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Rcpt_Phone2", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Tag = "256"
        '
        'lblReceiverPhone2
        '
        resources.ApplyResources(Me.lblReceiverPhone2, "lblReceiverPhone2")
        Me.lblReceiverPhone2.Name = "lblReceiverPhone2"
        '
        'txtRcptPhone1
        '
        Me.txtRcptPhone1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Rcpt_Phone1", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtRcptPhone1, "txtRcptPhone1")
        Me.txtRcptPhone1.Name = "txtRcptPhone1"
        Me.txtRcptPhone1.Tag = "257"
        '
        'lblReceiverPhone
        '
        resources.ApplyResources(Me.lblReceiverPhone, "lblReceiverPhone")
        Me.lblReceiverPhone.BackColor = System.Drawing.Color.Transparent
        Me.lblReceiverPhone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReceiverPhone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblReceiverPhone.Name = "lblReceiverPhone"
        '
        '_txtCnsgnInfo_5
        '
        Me._txtCnsgnInfo_5.AcceptsReturn = True
        Me._txtCnsgnInfo_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtCnsgnInfo_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCnsgnInfo_5.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Rcpt_Zip", True))
        resources.ApplyResources(Me._txtCnsgnInfo_5, "_txtCnsgnInfo_5")
        Me._txtCnsgnInfo_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCnsgnInfo_5.Name = "_txtCnsgnInfo_5"
        Me._txtCnsgnInfo_5.Tag = "Waybill"
        '
        'lblReceiverPostCode
        '
        resources.ApplyResources(Me.lblReceiverPostCode, "lblReceiverPostCode")
        Me.lblReceiverPostCode.BackColor = System.Drawing.Color.Transparent
        Me.lblReceiverPostCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReceiverPostCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblReceiverPostCode.Name = "lblReceiverPostCode"
        '
        '_txtCnsgnInfo_6
        '
        Me._txtCnsgnInfo_6.AcceptsReturn = True
        Me._txtCnsgnInfo_6.BackColor = System.Drawing.SystemColors.Window
        Me._txtCnsgnInfo_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCnsgnInfo_6.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Rcpt_State", True))
        resources.ApplyResources(Me._txtCnsgnInfo_6, "_txtCnsgnInfo_6")
        Me._txtCnsgnInfo_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCnsgnInfo_6.Name = "_txtCnsgnInfo_6"
        Me._txtCnsgnInfo_6.Tag = "Waybill"
        '
        'lblReceiverState
        '
        resources.ApplyResources(Me.lblReceiverState, "lblReceiverState")
        Me.lblReceiverState.BackColor = System.Drawing.Color.Transparent
        Me.lblReceiverState.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReceiverState.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblReceiverState.Name = "lblReceiverState"
        '
        '_txtCnsgnInfo_4
        '
        Me._txtCnsgnInfo_4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me._txtCnsgnInfo_4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me._txtCnsgnInfo_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtCnsgnInfo_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCnsgnInfo_4.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Rcpt_City", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me._txtCnsgnInfo_4, "_txtCnsgnInfo_4")
        Me._txtCnsgnInfo_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCnsgnInfo_4.Name = "_txtCnsgnInfo_4"
        Me._txtCnsgnInfo_4.Tag = "1"
        '
        'lblAddressLookup
        '
        resources.ApplyResources(Me.lblAddressLookup, "lblAddressLookup")
        Me.lblAddressLookup.Name = "lblAddressLookup"
        Me.lblAddressLookup.TabStop = True
        '
        'cmbCnsgnCountry
        '
        Me.cmbCnsgnCountry.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbCnsgnCountry.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCnsgnCountry.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.WaybillRecordBindingSource, "Rcpt_Country", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cmbCnsgnCountry.DataSource = Me.CountryRecordBindingSource1
        Me.cmbCnsgnCountry.DisplayMember = "Country_Name"
        resources.ApplyResources(Me.cmbCnsgnCountry, "cmbCnsgnCountry")
        Me.cmbCnsgnCountry.DropDownWidth = 250
        Me.cmbCnsgnCountry.FormattingEnabled = True
        Me.cmbCnsgnCountry.Name = "cmbCnsgnCountry"
        Me.cmbCnsgnCountry.Tag = "1"
        Me.cmbCnsgnCountry.ValueMember = "Id"
        '
        'CountryRecordBindingSource1
        '
        Me.CountryRecordBindingSource1.DataSource = GetType(Global.Elsazo.ClientApps.ClickToShip.Lib.DataEntities.CountryRecord)
        '
        'lblReceiverCountry
        '
        resources.ApplyResources(Me.lblReceiverCountry, "lblReceiverCountry")
        Me.lblReceiverCountry.BackColor = System.Drawing.Color.Transparent
        Me.lblReceiverCountry.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReceiverCountry.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblReceiverCountry.Name = "lblReceiverCountry"
        '
        'lblReceiverAddress
        '
        resources.ApplyResources(Me.lblReceiverAddress, "lblReceiverAddress")
        Me.lblReceiverAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblReceiverAddress.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReceiverAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblReceiverAddress.Name = "lblReceiverAddress"
        '
        'txtUniCnsgnDeptComp
        '
        Me.txtUniCnsgnDeptComp.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Rcpt_Co_Dept", True))
        resources.ApplyResources(Me.txtUniCnsgnDeptComp, "txtUniCnsgnDeptComp")
        Me.txtUniCnsgnDeptComp.Name = "txtUniCnsgnDeptComp"
        Me.txtUniCnsgnDeptComp.Tag = "1"
        '
        'lblReceiverContact
        '
        Me.lblReceiverContact.BackColor = System.Drawing.Color.Transparent
        Me.lblReceiverContact.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblReceiverContact, "lblReceiverContact")
        Me.lblReceiverContact.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblReceiverContact.Name = "lblReceiverContact"
        '
        'txtUniCnsgnName
        '
        Me.txtUniCnsgnName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Rcpt_Name", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtUniCnsgnName, "txtUniCnsgnName")
        Me.txtUniCnsgnName.Name = "txtUniCnsgnName"
        Me.txtUniCnsgnName.Tag = "1"
        '
        'lblConsName
        '
        resources.ApplyResources(Me.lblConsName, "lblConsName")
        Me.lblConsName.Name = "lblConsName"
        Me.lblConsName.TabStop = True
        '
        'txtCnsgnRef
        '
        Me.txtCnsgnRef.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Rcpt_Ref", True))
        resources.ApplyResources(Me.txtCnsgnRef, "txtCnsgnRef")
        Me.txtCnsgnRef.Name = "txtCnsgnRef"
        '
        'lblReceiverReference
        '
        resources.ApplyResources(Me.lblReceiverReference, "lblReceiverReference")
        Me.lblReceiverReference.Name = "lblReceiverReference"
        '
        '_txtCnsgnInfo_12
        '
        Me._txtCnsgnInfo_12.AcceptsReturn = True
        Me._txtCnsgnInfo_12.BackColor = System.Drawing.SystemColors.Window
        Me._txtCnsgnInfo_12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCnsgnInfo_12.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Rcpt_LookupRef", True))
        resources.ApplyResources(Me._txtCnsgnInfo_12, "_txtCnsgnInfo_12")
        Me._txtCnsgnInfo_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCnsgnInfo_12.Name = "_txtCnsgnInfo_12"
        Me._txtCnsgnInfo_12.Tag = "Waybill"
        '
        'lblReceiverLookupID
        '
        resources.ApplyResources(Me.lblReceiverLookupID, "lblReceiverLookupID")
        Me.lblReceiverLookupID.BackColor = System.Drawing.Color.Transparent
        Me.lblReceiverLookupID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReceiverLookupID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblReceiverLookupID.Name = "lblReceiverLookupID"
        '
        'lblReceiverEORI
        '
        Me.lblReceiverEORI.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblReceiverEORI, "lblReceiverEORI")
        Me.lblReceiverEORI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblReceiverEORI.Name = "lblReceiverEORI"
        '
        '_txtCnsgnInfo_EORI
        '
        Me._txtCnsgnInfo_EORI.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "ConsigneeEORI", True))
        resources.ApplyResources(Me._txtCnsgnInfo_EORI, "_txtCnsgnInfo_EORI")
        Me._txtCnsgnInfo_EORI.Dock = System.Windows.Forms.DockStyle.Fill
        Me._txtCnsgnInfo_EORI.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.tlpReceiverDetails.SetColumnSpan(Me._txtCnsgnInfo_EORI, 1)
        Me._txtCnsgnInfo_EORI.Name = "_txtCnsgnInfo_EORI"
        '
        'lblShortCode
        '
        Me.lblShortCode.BackColor = System.Drawing.Color.Transparent
        Me.lblShortCode.Text = "Short Code:"
        resources.ApplyResources(Me.lblShortCode, "lblShortCode")
        Me.lblShortCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShortCode.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.lblShortCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblShortCode.Name = "lblShortCode"
        '
        'txtShortCode
        '
        Me.txtShortCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtShortCode.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "ShortCode", True))
        Me.txtShortCode.MaxLength = 8
        resources.ApplyResources(Me.txtShortCode, "txtShortCode")
        Me.txtShortCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtShortCode.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.tlpReceiverDetails.SetColumnSpan(Me.txtShortCode, 1)
        Me.txtShortCode.Name = "txtShortCode"
        '
        'gcShipperDetails
        '
        Me.gcShipperDetails.AppearanceCaption.Options.UseTextOptions = True
        Me.gcShipperDetails.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gcShipperDetails.Controls.Add(Me.tlpShipperDetails)
        resources.ApplyResources(Me.gcShipperDetails, "gcShipperDetails")
        Me.gcShipperDetails.Name = "gcShipperDetails"
        '
        'tlpShipperDetails
        '
        resources.ApplyResources(Me.tlpShipperDetails, "tlpShipperDetails")
        Me.tlpShipperDetails.Controls.Add(Me.llReference2, 0, 2)
        Me.tlpShipperDetails.Controls.Add(Me.cmbShipperReferences2, 1, 2)
        Me.tlpShipperDetails.Controls.Add(Me.lblIOSS, 0, 8)
        Me.tlpShipperDetails.Controls.Add(Me._txtShprInfo_IOSS, 1, 8)
        Me.tlpShipperDetails.Controls.Add(Me._txtShprInfo_13, 1, 7)
        Me.tlpShipperDetails.Controls.Add(Me.txtUniShprAddr, 1, 4)
        Me.tlpShipperDetails.Controls.Add(Me.lblShipperEmail, 0, 7)
        Me.tlpShipperDetails.Controls.Add(Me._txtShprInfo_8, 4, 6)
        Me.tlpShipperDetails.Controls.Add(Me.lblShipperPostCode, 3, 6)
        Me.tlpShipperDetails.Controls.Add(Me._txtShprInfo_9, 1, 6)
        Me.tlpShipperDetails.Controls.Add(Me.lblShipperState, 0, 6)
        Me.tlpShipperDetails.Controls.Add(Me._txtShprInfo_7, 4, 5)
        Me.tlpShipperDetails.Controls.Add(Me.llShipperCity, 3, 5)
        Me.tlpShipperDetails.Controls.Add(Me.cmbShipperCountry, 1, 5)
        Me.tlpShipperDetails.Controls.Add(Me.lblShipperCountry, 0, 5)
        Me.tlpShipperDetails.Controls.Add(Me.lblShipperAddress, 0, 4)
        Me.tlpShipperDetails.Controls.Add(Me._txtShprInfo_11, 4, 3)
        Me.tlpShipperDetails.Controls.Add(Me.lblShipperPhone, 3, 3)
        Me.tlpShipperDetails.Controls.Add(Me.txtUniShprContName, 1, 3)
        Me.tlpShipperDetails.Controls.Add(Me.lblShipperContact, 0, 3)
        Me.tlpShipperDetails.Controls.Add(Me.cmbShipperDepartments, 4, 1)
        Me.tlpShipperDetails.Controls.Add(Me.lblShipperDepartments, 3, 1)
        Me.tlpShipperDetails.Controls.Add(Me.cmbShipperReferences, 1, 1)
        Me.tlpShipperDetails.Controls.Add(Me.llReference, 0, 1)
        Me.tlpShipperDetails.Controls.Add(Me.txtUniShprName, 4, 0)
        Me.tlpShipperDetails.Controls.Add(Me.lblShprName, 3, 0)
        Me.tlpShipperDetails.Controls.Add(Me.txtShprAcct, 1, 0)
        Me.tlpShipperDetails.Controls.Add(Me.lblShipperAccountNumber, 0, 0)
        Me.tlpShipperDetails.Controls.Add(Me.chk_NotifyShprDelivery, 3, 9)
        Me.tlpShipperDetails.Controls.Add(Me.chk_NotifyShprShipping, 0, 9)
        Me.tlpShipperDetails.Controls.Add(Me.chk_SaveShipper, 0, 10)
        Me.tlpShipperDetails.Controls.Add(Me.lblShipperEORI, 3, 8)
        Me.tlpShipperDetails.Controls.Add(Me._txtShprInfo_EORI, 4, 8)
        Me.tlpShipperDetails.Name = "tlpShipperDetails"
        '
        'llReference2
        '
        resources.ApplyResources(Me.llReference2, "llReference2")
        Me.llReference2.Name = "llReference2"
        Me.llReference2.TabStop = True
        '
        'cmbShipperReferences2
        '
        Me.cmbShipperReferences2.DataBindings.Add(New System.Windows.Forms.Binding("SelectedItem", Me.WaybillRecordBindingSource, "Shpr_Ref_No2", True))
        Me.cmbShipperReferences2.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.WaybillRecordBindingSource, "Shpr_Ref_No2", True))
        resources.ApplyResources(Me.cmbShipperReferences2, "cmbShipperReferences2")
        Me.cmbShipperReferences2.DropDownWidth = 250
        Me.cmbShipperReferences2.FormattingEnabled = True
        Me.cmbShipperReferences2.Name = "cmbShipperReferences2"
        '
        'lblIOSS
        '
        resources.ApplyResources(Me.lblIOSS, "lblIOSS")
        Me.lblIOSS.BackColor = System.Drawing.Color.Transparent
        Me.lblIOSS.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIOSS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIOSS.Name = "lblIOSS"
        '
        '_txtShprInfo_IOSS
        '
        Me._txtShprInfo_IOSS.AcceptsReturn = True
        Me._txtShprInfo_IOSS.BackColor = System.Drawing.SystemColors.Window
        Me._txtShprInfo_IOSS.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtShprInfo_IOSS.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Shipper_IOSS", True))
        resources.ApplyResources(Me._txtShprInfo_IOSS, "_txtShprInfo_IOSS")
        Me._txtShprInfo_IOSS.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtShprInfo_IOSS.Name = "_txtShprInfo_IOSS"
        Me._txtShprInfo_IOSS.Tag = "Waybill"
        '
        '_txtShprInfo_13
        '
        Me._txtShprInfo_13.AcceptsReturn = True
        Me._txtShprInfo_13.BackColor = System.Drawing.SystemColors.Window
        Me.tlpShipperDetails.SetColumnSpan(Me._txtShprInfo_13, 4)
        Me._txtShprInfo_13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtShprInfo_13.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Shpr_Email", True))
        resources.ApplyResources(Me._txtShprInfo_13, "_txtShprInfo_13")
        Me._txtShprInfo_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtShprInfo_13.Name = "_txtShprInfo_13"
        '
        'txtUniShprAddr
        '
        Me.tlpShipperDetails.SetColumnSpan(Me.txtUniShprAddr, 4)
        Me.txtUniShprAddr.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Shpr_Addr1", True))
        resources.ApplyResources(Me.txtUniShprAddr, "txtUniShprAddr")
        Me.txtUniShprAddr.Name = "txtUniShprAddr"
        Me.txtUniShprAddr.Tag = "1"
        '
        'lblShipperEmail
        '
        resources.ApplyResources(Me.lblShipperEmail, "lblShipperEmail")
        Me.lblShipperEmail.BackColor = System.Drawing.Color.Transparent
        Me.lblShipperEmail.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShipperEmail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShipperEmail.Name = "lblShipperEmail"
        '
        '_txtShprInfo_8
        '
        Me._txtShprInfo_8.AcceptsReturn = True
        Me._txtShprInfo_8.BackColor = System.Drawing.SystemColors.Window
        Me._txtShprInfo_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtShprInfo_8.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Shpr_Zip", True))
        resources.ApplyResources(Me._txtShprInfo_8, "_txtShprInfo_8")
        Me._txtShprInfo_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtShprInfo_8.Name = "_txtShprInfo_8"
        Me._txtShprInfo_8.Tag = "Waybill"
        '
        'lblShipperPostCode
        '
        resources.ApplyResources(Me.lblShipperPostCode, "lblShipperPostCode")
        Me.lblShipperPostCode.BackColor = System.Drawing.Color.Transparent
        Me.lblShipperPostCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShipperPostCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShipperPostCode.Name = "lblShipperPostCode"
        '
        '_txtShprInfo_9
        '
        Me._txtShprInfo_9.AcceptsReturn = True
        Me._txtShprInfo_9.BackColor = System.Drawing.SystemColors.Window
        Me._txtShprInfo_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtShprInfo_9.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Shpr_State", True))
        resources.ApplyResources(Me._txtShprInfo_9, "_txtShprInfo_9")
        Me._txtShprInfo_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtShprInfo_9.Name = "_txtShprInfo_9"
        Me._txtShprInfo_9.Tag = "Waybill"
        '
        'lblShipperState
        '
        resources.ApplyResources(Me.lblShipperState, "lblShipperState")
        Me.lblShipperState.BackColor = System.Drawing.Color.Transparent
        Me.lblShipperState.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShipperState.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShipperState.Name = "lblShipperState"
        '
        '_txtShprInfo_7
        '
        Me._txtShprInfo_7.AcceptsReturn = True
        Me._txtShprInfo_7.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me._txtShprInfo_7.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me._txtShprInfo_7.BackColor = System.Drawing.SystemColors.Window
        Me._txtShprInfo_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtShprInfo_7.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Shpr_City", True))
        resources.ApplyResources(Me._txtShprInfo_7, "_txtShprInfo_7")
        Me._txtShprInfo_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtShprInfo_7.Name = "_txtShprInfo_7"
        Me._txtShprInfo_7.Tag = ""
        '
        'llShipperCity
        '
        resources.ApplyResources(Me.llShipperCity, "llShipperCity")
        Me.llShipperCity.Name = "llShipperCity"
        Me.llShipperCity.TabStop = True
        '
        'cmbShipperCountry
        '
        Me.cmbShipperCountry.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbShipperCountry.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbShipperCountry.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.WaybillRecordBindingSource, "Shpr_Country", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cmbShipperCountry.DisplayMember = "Country_Name"
        resources.ApplyResources(Me.cmbShipperCountry, "cmbShipperCountry")
        Me.cmbShipperCountry.DropDownWidth = 250
        Me.cmbShipperCountry.FormattingEnabled = True
        Me.cmbShipperCountry.Name = "cmbShipperCountry"
        Me.cmbShipperCountry.Tag = "1"
        Me.cmbShipperCountry.ValueMember = "Id"
        '
        'lblShipperCountry
        '
        resources.ApplyResources(Me.lblShipperCountry, "lblShipperCountry")
        Me.lblShipperCountry.BackColor = System.Drawing.Color.Transparent
        Me.lblShipperCountry.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShipperCountry.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShipperCountry.Name = "lblShipperCountry"
        '
        'lblShipperAddress
        '
        resources.ApplyResources(Me.lblShipperAddress, "lblShipperAddress")
        Me.lblShipperAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblShipperAddress.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShipperAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShipperAddress.Name = "lblShipperAddress"
        '
        '_txtShprInfo_11
        '
        Me._txtShprInfo_11.AcceptsReturn = True
        Me._txtShprInfo_11.BackColor = System.Drawing.SystemColors.Window
        Me._txtShprInfo_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtShprInfo_11.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Shpr_Phone1", True))
        resources.ApplyResources(Me._txtShprInfo_11, "_txtShprInfo_11")
        Me._txtShprInfo_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtShprInfo_11.Name = "_txtShprInfo_11"
        Me._txtShprInfo_11.Tag = "1"
        '
        'lblShipperPhone
        '
        resources.ApplyResources(Me.lblShipperPhone, "lblShipperPhone")
        Me.lblShipperPhone.BackColor = System.Drawing.Color.Transparent
        Me.lblShipperPhone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShipperPhone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShipperPhone.Name = "lblShipperPhone"
        '
        'txtUniShprContName
        '
        Me.txtUniShprContName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Shpr_Name", True))
        resources.ApplyResources(Me.txtUniShprContName, "txtUniShprContName")
        Me.txtUniShprContName.Name = "txtUniShprContName"
        Me.txtUniShprContName.Tag = "1"
        '
        'lblShipperContact
        '
        resources.ApplyResources(Me.lblShipperContact, "lblShipperContact")
        Me.lblShipperContact.BackColor = System.Drawing.Color.Transparent
        Me.lblShipperContact.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShipperContact.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShipperContact.Name = "lblShipperContact"
        '
        'cmbShipperDepartments
        '
        Me.cmbShipperDepartments.DataBindings.Add(New System.Windows.Forms.Binding("SelectedItem", Me.WaybillRecordBindingSource, "Shpr_Dept", True))
        Me.cmbShipperDepartments.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.WaybillRecordBindingSource, "Shpr_Dept", True))
        resources.ApplyResources(Me.cmbShipperDepartments, "cmbShipperDepartments")
        Me.cmbShipperDepartments.FormattingEnabled = True
        Me.cmbShipperDepartments.Name = "cmbShipperDepartments"
        '
        'lblShipperDepartments
        '
        resources.ApplyResources(Me.lblShipperDepartments, "lblShipperDepartments")
        Me.lblShipperDepartments.Name = "lblShipperDepartments"
        '
        'cmbShipperReferences
        '
        Me.cmbShipperReferences.DataBindings.Add(New System.Windows.Forms.Binding("SelectedItem", Me.WaybillRecordBindingSource, "Shpr_Ref_No", True))
        Me.cmbShipperReferences.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.WaybillRecordBindingSource, "Shpr_Ref_No", True))
        resources.ApplyResources(Me.cmbShipperReferences, "cmbShipperReferences")
        Me.cmbShipperReferences.DropDownWidth = 250
        Me.cmbShipperReferences.FormattingEnabled = True
        Me.cmbShipperReferences.Name = "cmbShipperReferences"
        '
        'llReference
        '
        resources.ApplyResources(Me.llReference, "llReference")
        Me.llReference.Name = "llReference"
        Me.llReference.TabStop = True
        '
        'txtUniShprName
        '
        Me.txtUniShprName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Shpr_Company", True))
        resources.ApplyResources(Me.txtUniShprName, "txtUniShprName")
        Me.txtUniShprName.Name = "txtUniShprName"
        Me.txtUniShprName.Tag = "1"
        '
        'lblShprName
        '
        resources.ApplyResources(Me.lblShprName, "lblShprName")
        Me.lblShprName.Name = "lblShprName"
        Me.lblShprName.TabStop = True
        '
        'txtShprAcct
        '
        Me.txtShprAcct.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "Shpr_Acct_No", True))
        resources.ApplyResources(Me.txtShprAcct, "txtShprAcct")
        Me.txtShprAcct.Name = "txtShprAcct"
        '
        'lblShipperAccountNumber
        '
        resources.ApplyResources(Me.lblShipperAccountNumber, "lblShipperAccountNumber")
        Me.lblShipperAccountNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblShipperAccountNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShipperAccountNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShipperAccountNumber.Name = "lblShipperAccountNumber"
        '
        'chk_NotifyShprDelivery
        '
        resources.ApplyResources(Me.chk_NotifyShprDelivery, "chk_NotifyShprDelivery")
        Me.tlpShipperDetails.SetColumnSpan(Me.chk_NotifyShprDelivery, 3)
        Me.chk_NotifyShprDelivery.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.WaybillRecordBindingSource, "Notify_Shipper_Delivery", True))
        Me.chk_NotifyShprDelivery.Name = "chk_NotifyShprDelivery"
        Me.chk_NotifyShprDelivery.UseVisualStyleBackColor = True
        '
        'chk_NotifyShprShipping
        '
        resources.ApplyResources(Me.chk_NotifyShprShipping, "chk_NotifyShprShipping")
        Me.tlpShipperDetails.SetColumnSpan(Me.chk_NotifyShprShipping, 3)
        Me.chk_NotifyShprShipping.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.WaybillRecordBindingSource, "Notify_Shipper_Shipping", True))
        Me.chk_NotifyShprShipping.Name = "chk_NotifyShprShipping"
        Me.chk_NotifyShprShipping.UseVisualStyleBackColor = True
        '
        'chk_SaveShipper
        '
        resources.ApplyResources(Me.chk_SaveShipper, "chk_SaveShipper")
        Me.tlpShipperDetails.SetColumnSpan(Me.chk_SaveShipper, 2)
        Me.chk_SaveShipper.Name = "chk_SaveShipper"
        Me.chk_SaveShipper.UseVisualStyleBackColor = True
        '
        'lblShipperEORI
        '
        Me.lblShipperEORI.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblShipperEORI, "lblShipperEORI")
        Me.lblShipperEORI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShipperEORI.Name = "lblShipperEORI"
        '
        '_txtShprInfo_EORI
        '
        Me._txtShprInfo_EORI.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WaybillRecordBindingSource, "ShipperEORI", True))
        resources.ApplyResources(Me._txtShprInfo_EORI, "_txtShprInfo_EORI")
        Me._txtShprInfo_EORI.Name = "_txtShprInfo_EORI"
        Me._txtShprInfo_EORI.Tag = "Waybill"
        '
        'CountryRecordBindingSource
        '
        Me.CountryRecordBindingSource.DataSource = GetType(Global.Elsazo.ClientApps.ClickToShip.Lib.DataEntities.CountryRecord)
        '
        'ServiceRecordBindingSource
        '
        Me.ServiceRecordBindingSource.DataSource = GetType(Global.Elsazo.ClientApps.ClickToShip.Lib.DataEntities.ServiceRecord)
        '
        'ValidationProvider1
        '
        Me.ValidationProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ValidationProvider1.ContainerControl = Me
        '
        'BarButtonGroup1
        '
        Me.BarButtonGroup1.Id = 37
        Me.BarButtonGroup1.LargeGlyph = My.Resources.Resources.Save_Blue_32_n_p
        Me.BarButtonGroup1.Name = "BarButtonGroup1"
        '
        'ShipmentEntryForm
        '
        Me.Appearance.Options.UseFont = True
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.Size = New System.Drawing.Size(1100, 750)
        Me.ClientSize = New System.Drawing.Size(1084, 650)
        Me.Controls.Add(Me.tlpShipmentEntry)
        Me.Controls.Add(Me.RibbonStatusBar1)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D

        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1084, 650)
        Me.Name = "ShipmentEntryForm"
        Me.Ribbon = Me.RibbonControl1
        Me.ShowInTaskbar = False
        Me.StatusBar = Me.RibbonStatusBar1

        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpShipmentEntry.ResumeLayout(False)
        Me.tlpRightside.ResumeLayout(False)
        CType(Me.gcBillingAccount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcBillingAccount.ResumeLayout(False)
        Me.tlpBillAccount.ResumeLayout(False)
        Me.tlpBillAccount.PerformLayout()
        CType(Me.AccountRecordBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaybillRecordBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PaymentMethodRecordBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcShipmentInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcShipmentInformation.ResumeLayout(False)
        Me.tlpShipmentInformation.ResumeLayout(False)
        Me.tlpShipmentInformation.PerformLayout()
        CType(Me.ShieldCurrencyRecordBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductRecordBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CurrencyRecordBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CurrencyRecordBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpLeftSide.ResumeLayout(False)
        CType(Me.gcReceiverDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcReceiverDetails.ResumeLayout(False)
        Me.tlpReceiverDetails.ResumeLayout(False)
        Me.tlpReceiverDetails.PerformLayout()
        CType(Me.CountryRecordBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcShipperDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcShipperDetails.ResumeLayout(False)
        Me.tlpShipperDetails.ResumeLayout(False)
        Me.tlpShipperDetails.PerformLayout()
        CType(Me.CountryRecordBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ServiceRecordBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
