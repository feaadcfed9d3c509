Partial Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.rcMain = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.appmnuMain = New DevExpress.XtraBars.Ribbon.ApplicationMenu(Me.components)
        Me.bbiAppMenuNewShipment = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAppMenuNewAddressBook = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAppMenuNewPickup = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAppMenuExit = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiQuickAccessNewShipment = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiQuickAccessImportData = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiQuickAccessNewPickup = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiQuickAccessEndOfDayManifest = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiHomeQuickTour = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiHomeWhatsNew = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiHomeSOS = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiHomeCheckForUpgrades = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiHomeRateCalculator = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiQuotations = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiHomeRefresh = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiHomeChangePassword = New DevExpress.XtraBars.BarButtonItem()
        Me.bsiSkins = New DevExpress.XtraBars.BarSubItem()
        Me.bsiLanguages = New DevExpress.XtraBars.BarSubItem()
        Me.bbiShipmentEntryNew = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentEntryEdit = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentEntryDelete = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentEntryDuplicate = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentEntryPrint = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentEntryPreview = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentEntryPrintInvoices = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentEntryCommercialInvoice = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentEntryPickup = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentEntryPriceShipment = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentEntryCalculateRate = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentEntryScanToPrint = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentEntryRefresh = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentEntrySelectAll = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentEntryShowColumnChooser = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentEntryImportData = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentEntryExportData = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentEntryManifest = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentEntryManifestToFile = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentLogViews = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentLogTrack = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentLogPreviewWaybill = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentLogPreviewManifest = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentLogCommercialInvoice = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentLogRefreshView = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentLogClearManifest = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentLogShowColumnChooser = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentLogPrintList = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentLogExport = New DevExpress.XtraBars.BarButtonItem()
        Me.beiShipmentLogSearchBy = New DevExpress.XtraBars.BarEditItem()
        Me.beiShipmentLogSearchFor = New DevExpress.XtraBars.BarEditItem()
        Me.beiShipmentLogPeriod = New DevExpress.XtraBars.BarEditItem()
        Me.beiShipmentLogPeriodFromDate = New DevExpress.XtraBars.BarEditItem()
        Me.beiShipmentLogPeriodToDate = New DevExpress.XtraBars.BarEditItem()
        Me.bbiShipmentLogSearch = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiShipmentLogClearSearch = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAddressBookNew = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAddressBookEdit = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAddressBookDelete = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAddressBookShipToSelected = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAddressBookRefreshView = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAddressBookShowColumnChooser = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAddressBookImport = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAddressBookExport = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAddressBookBackup = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAddressBookRestore = New DevExpress.XtraBars.BarButtonItem()
        Me.beiAddressBookSearchBy = New DevExpress.XtraBars.BarEditItem()
        Me.beiAddressBookSearchFor = New DevExpress.XtraBars.BarEditItem()
        Me.bbiAddressBookSearch = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAddressBookClearSearch = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiTrackingStart = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiTrackingRemoveEntry = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiTrackingExport = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiPickupsCreate = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiPickupsCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiPickupsRecordsExport = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiPickupsCurrentViewRefresh = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiPickupsShowColumnChooser = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSettingsApplicationSettings = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSettingsShipmentDefaults = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSettingsPickupDefaults = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSettingsCommoditiesShipperRefrences = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSettingsConnections = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSettingsRefreshStock = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiViewStockRanges = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSettingsScanToPrint = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSettingsSystemInformation = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSettingsChangeDBPath = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSettingsDBBackup = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSettingsDBRestore = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSettingsDBCompact = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSettingsAccounts = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSettingsManageSecurity = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSettingsRegistration = New DevExpress.XtraBars.BarButtonItem()
        Me.bsiLoggedInUserName = New DevExpress.XtraBars.BarStaticItem()
        Me.beiAddressBookSearchByEdit = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.beiAddressBookSearchForEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.beiShipmentEntryCommodityValue = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.beiShipmentEntryWeightValue = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.beiShipmentEntryCopiesValue = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.beiShipmentLogSearchByEdit = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.beiShipmentLogSearchForEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.beiShipmentLogPeriodEdit = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.beiShipmentLogPeriodFromDateEdit = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.beiShipmentLogPeriodToDateEdit = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.rpHome = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgHomeExternalLinks = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgHomeOtherServices = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpShipmentEntry = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgShipmentEntryEditingTools = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgShipmentEntryImportExport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgShipmentEntryManifesting = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpShipmentLog = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgShipmentLogShipments = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgShipmentLogExport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgShipmentLogSearch = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpAddressBook = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAddressBookEditingTools = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgAddressBookImportExport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgAddressBookSearch = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpTracking = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgTracking = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgTrackingRecords = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpPickups = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgPickups = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgPickupRecords = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpSettings = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgSettings = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgSettingsDatabase = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgAccountsSecurity = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        Me.tcMain = New System.Windows.Forms.TabControl()
        Me.tpHome = New System.Windows.Forms.TabPage()
        Me.pnlHome = New System.Windows.Forms.Panel()
        Me.gcHomeQuickLinks = New DevExpress.XtraEditors.GroupControl()
        Me.tlpHomeQuickLinks = New System.Windows.Forms.TableLayoutPanel()
        Me.pbNewShipment = New System.Windows.Forms.PictureBox()
        Me.lnkQuickLinksNewShipment = New System.Windows.Forms.LinkLabel()
        Me.pbImportShipments = New System.Windows.Forms.PictureBox()
        Me.lnkQuickLinksImportShipments = New System.Windows.Forms.LinkLabel()
        Me.pbNewPickup = New System.Windows.Forms.PictureBox()
        Me.lnkQuickLinksNewPickup = New System.Windows.Forms.LinkLabel()
        Me.pbManifest = New System.Windows.Forms.PictureBox()
        Me.lnkQuickLinksIssueEndOfDayManifest = New System.Windows.Forms.LinkLabel()
        Me.gcHomeShipmentsTracking = New DevExpress.XtraEditors.GroupControl()
        Me.tlpShipmentTrackingHome = New System.Windows.Forms.TableLayoutPanel()
        Me.txtShipmentsNumbers = New System.Windows.Forms.TextBox()
        Me.btnTrackShipments = New DevExpress.XtraEditors.SimpleButton()
        Me.gcHomeNews = New DevExpress.XtraEditors.GroupControl()
        Me.tlpHomeNews = New System.Windows.Forms.TableLayoutPanel()
        Me.picNews1 = New System.Windows.Forms.PictureBox()
        Me.lnkNews1 = New System.Windows.Forms.LinkLabel()
        Me.picNews2 = New System.Windows.Forms.PictureBox()
        Me.lnkNews2 = New System.Windows.Forms.LinkLabel()
        Me.picNews3 = New System.Windows.Forms.PictureBox()
        Me.lnkNews3 = New System.Windows.Forms.LinkLabel()
        Me.picNews4 = New System.Windows.Forms.PictureBox()
        Me.lnkNews4 = New System.Windows.Forms.LinkLabel()
        Me.picNews5 = New System.Windows.Forms.PictureBox()
        Me.lnkNews5 = New System.Windows.Forms.LinkLabel()
        Me.gcHomeStayConnected = New DevExpress.XtraEditors.GroupControl()
        Me.tlpHomeStayConnected = New System.Windows.Forms.TableLayoutPanel()
        Me.pbRSS = New System.Windows.Forms.PictureBox()
        Me.lnkStayConnectedRSS = New System.Windows.Forms.LinkLabel()
        Me.pbFacebook = New System.Windows.Forms.PictureBox()
        Me.lnkStayConnectedFacebook = New System.Windows.Forms.LinkLabel()
        Me.pbTwitter = New System.Windows.Forms.PictureBox()
        Me.lnkStayConnectedTwitter = New System.Windows.Forms.LinkLabel()
        Me.pbQuadetro = New System.Windows.Forms.PictureBox()
        Me.lnkStayConnectedQuadetro = New System.Windows.Forms.LinkLabel()
        Me.gcHomeAccountInformation = New DevExpress.XtraEditors.GroupControl()
        Me.tlpHomeAccountInformation = New System.Windows.Forms.TableLayoutPanel()
        Me.lblReferenceInformationAccountInfo = New System.Windows.Forms.Label()
        Me.lblReferenceInformationAccountInfoValue = New System.Windows.Forms.Label()
        Me.lblReferenceInformationOfficeInfo = New System.Windows.Forms.Label()
        Me.lblReferenceInformationOfficeInfoValue = New System.Windows.Forms.Label()
        Me.lblReferenceInformationSupportInfo = New System.Windows.Forms.Label()
        Me.lblReferenceInformationSupportInfoValue = New System.Windows.Forms.Label()
        Me.gcHomeSystemStatus = New DevExpress.XtraEditors.GroupControl()
        Me.tlpHomeSystemStatus = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSysStatusPendingShipments = New System.Windows.Forms.Label()
        Me.lblSysStatusPendingShipmentsValue = New System.Windows.Forms.Label()
        Me.lblSysStatusTodaysManifested = New System.Windows.Forms.Label()
        Me.lblSysStatusTodaysManifestedValue = New System.Windows.Forms.Label()
        Me.lblSysStatusYesterdaysManifested = New System.Windows.Forms.Label()
        Me.lblSysStatusYesterdaysManifestedValue = New System.Windows.Forms.Label()
        Me.lblSysStatusInternationalStockLevel = New System.Windows.Forms.Label()
        Me.lblSysStatusInternationalStockLevelValue = New System.Windows.Forms.Label()
        Me.lblSysStatusDomesticStockLevel = New System.Windows.Forms.Label()
        Me.lblSysStatusDomesticStockLevelValue = New System.Windows.Forms.Label()
        Me.lblSysStatusLastCheckForUpgrades = New System.Windows.Forms.Label()
        Me.lblSysStatusLastCheckForUpgradesValue = New System.Windows.Forms.Label()
        Me.tpShipmentEntry = New System.Windows.Forms.TabPage()
        Me.pnlShipmentEntry = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.NavBarControl2 = New DevExpress.XtraNavBar.NavBarControl()
        Me.grdShipmentEntry = New DevExpress.XtraGrid.GridControl()
        Me.grdvShipmentEntry = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colWaybillStatus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colWaybill_No = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colWaybill_Ref = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colOriginCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDestCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colShpr_Acct_No = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRcpt_Name = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRcpt_Co_Name = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRcptAddress = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRcpt_City = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRcptState = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRcptZip = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRcpt_Country = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRcptPhone = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colProductGroup = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colProduct = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAddServices = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colNoOfPcs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colWeight = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colWgtUnit = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDescription_Of_Goods = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCustoms_Value = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCustomsCurrency = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTotalPrice = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPrinted = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colValidation_Error = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSentby_Login = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colBatchName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colShprCompany = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colShprName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colShprRef = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRcptRef = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRcpt_Acct_No = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRcptAddress2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRcptAddress3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRcptPhone2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRcptFax = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRcptEmail = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colChargeableWeight = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colShipmentVolume = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colVolumeUnit = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPaymentMethod = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colShipperDepartment = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colShipperAddress1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colShipperAddress2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colShipperAddress3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colShipperCity = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colShipperState = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colShipperCountry = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colShipperZipCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colShipperPhone = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colShipperPhone2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colShipperFax = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colShipperEmail = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colComments = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDiscount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTax = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCodValue = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCodCurrency = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDimensions = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReceiverLookupReference = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAccountEntity = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colThirdPartyAccountNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAccountCountryCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colShipmentDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCreatedByShipmentEntry = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colModifiedByShipmentEntry = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemPictureEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.RepositoryItemImageEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemImageEdit()
        Me.tpShipmentLog = New System.Windows.Forms.TabPage()
        Me.pnlShipmentLog = New System.Windows.Forms.Panel()
        Me.grdShipmentLog = New DevExpress.XtraGrid.GridControl()
        Me.grdvShipmentLog = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colLogShipmentNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogShipmentReference = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogManifestName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogOrgCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogDest = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogShippingAccount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogReceiverName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogReceiverContact = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogReceiverCity = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogReceiverCountry = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogProductGroupName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogServiceName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogPcs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogWgt = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogWeightUnit = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogLastStatus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogUpdateDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogAdditionalServices = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogShpr_Name = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogReceiverAdd = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogReceiverState = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogReceiverZip = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogCustomsCur = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogCustomsValue = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogDescOfGoods = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogSentBy = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogUpdateLocation = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogUpdatePcs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogDeliveredTo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogShipperCompany = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogRcptReference = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogShipperRef = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogManifest = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogRcpt_Acct_No = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogRcptAddress2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogRcptAddress3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogRcptPhone = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogRcptPhone2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogRcptFax = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogRcptEmail = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogChargeableWeight = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogShipmentVolume = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogVolumeUnit = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogPaymentMethod = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogShipperDepartment = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogShipperAddress1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogShipperAddress2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogShipperAddress3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogShipperCity = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogShipperState = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogShipperCountry = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogShipperZipCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogShipperPhone = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogShipperPhone2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogShipperFax = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogShipperEmail = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogComments = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogDiscount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogTax = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogCodValue = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogCodCurrency = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogPrinted = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogDimensions = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogReceiverLookupReference = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogAccountEntity = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogThirdPartyAccountNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogAccountCountryCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogCreatedBy = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLogModifiedBy = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemPictureEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.RepositoryItemHyperLinkEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.repositoryItemMemoEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.crdvShipmentLog = New DevExpress.XtraGrid.Views.Layout.LayoutView()
        Me.colcrdWaybillNumber = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colcrdWaybillReference = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_1 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colcrdWaybillPaymentMethod = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_2 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colcrdWaybillProductGroup = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_3 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colcrdWaybillProductType = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_4 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colcrdWaybillNumberOfPieces = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_5 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colcrdWaybillWeight = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_6 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colcrdWaybillWeightUnit = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_7 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colcrdWaybillGoodsDescription = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_8 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colcrdShipperReference = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_9 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colcrdShipperName = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_10 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colcrdShipperContact = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_11 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colcrdShipperDepartment = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_12 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colcrdShipperAddress = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_13 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colcrdShipperCity = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_14 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colcrdShipperState = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_15 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colcrdShipperPostCode = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_16 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colcrdShipperCountry = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_17 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colcrdShipperPhone1 = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_18 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colcrdRecipientReference = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_19 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colcrdRecipientName = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_20 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colcrdRecipientContact = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_21 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colcrdRecipientAddress = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_22 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colcrdRecipientCity = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_23 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colcrdRecipientState = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_24 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colcrdRecipientPostCode = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_25 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colcrdRecipientCountry = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_26 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colcrdRecipientPhone = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_27 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colcrdRecipientShortCode = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_28 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.LayoutViewCard1 = New DevExpress.XtraGrid.Views.Layout.LayoutViewCard()
        Me.item1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.item2 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.item3 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.item4 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.item5 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.tpAddressBook = New System.Windows.Forms.TabPage()
        Me.pnlAddressBook = New System.Windows.Forms.Panel()
        Me.grdAddressBook = New DevExpress.XtraGrid.GridControl()
        Me.grdvAddressBook = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colReference = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCompanyName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDepartmentName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colContactName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAccountNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAddress = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCity = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colState = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPostCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCountryName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCompanyTelephone = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colContactTelephone = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colContactEmail = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCompanyFax = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEmail = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colContactTitle = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colContactMobile = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colContactExt = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCompanyRef = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemImageEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemImageEdit()
        Me.tbTracking = New System.Windows.Forms.TabPage()
        Me.pnlTrackingServices = New System.Windows.Forms.Panel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.NavBarControl1 = New DevExpress.XtraNavBar.NavBarControl()
        Me.nvgShipmentNumber = New DevExpress.XtraNavBar.NavBarGroup()
        Me.nvgReference = New DevExpress.XtraNavBar.NavBarGroup()
        Me.nvgDate = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavBarGroupControlContainer1 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtTrackWaybill = New System.Windows.Forms.TextBox()
        Me.btnAddQ1 = New DevExpress.XtraEditors.SimpleButton()
        Me.NavBarGroupControlContainer2 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.tlpTrackByReference = New System.Windows.Forms.TableLayoutPanel()
        Me.txtTrackReference = New System.Windows.Forms.TextBox()
        Me.btnAddQ2 = New DevExpress.XtraEditors.SimpleButton()
        Me.NavBarGroupControlContainer3 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.tlpTrackByDate = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpTrackFromDate = New System.Windows.Forms.TableLayoutPanel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker()
        Me.tlpTrackToDate = New System.Windows.Forms.TableLayoutPanel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.dtpTo = New System.Windows.Forms.DateTimePicker()
        Me.btnDateRangeTrack = New DevExpress.XtraEditors.SimpleButton()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.grdTrackingRequests = New DevExpress.XtraGrid.GridControl()
        Me.grdvTrackingRequests = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colTrackingType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTrackingParameters = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdTrackingResults = New DevExpress.XtraGrid.GridControl()
        Me.grdvTrackingResults = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colWaybillNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colWaybillRef = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colShipDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPieces = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colShipmentStatus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colUpdateStatus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colUpdateLocation = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colUpdateDateTime = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemHyperLinkEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.tpPickups = New System.Windows.Forms.TabPage()
        Me.pnlPickupServices = New System.Windows.Forms.Panel()
        Me.grdPickups = New DevExpress.XtraGrid.GridControl()
        Me.grdvPickups = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colCollection_Reference = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPickup_Date = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPickup_Time = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colClosure_Time = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPickup_Company = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPickupContact = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPickup_Address1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPickup_City = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPickupArea = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPickup_Phone = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colStatus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.svdMain = New System.Windows.Forms.SaveFileDialog()
        Me.dlfMain = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.bgwAddressBookRecords = New System.ComponentModel.BackgroundWorker()
        Me.bgwPendingShipmentsRecords = New System.ComponentModel.BackgroundWorker()
        Me.bgwManifestedShipmentsRecords = New System.ComponentModel.BackgroundWorker()
        Me.bgwPickupsRecords = New System.ComponentModel.BackgroundWorker()
        CType(Me.rcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.appmnuMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.beiAddressBookSearchByEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.beiAddressBookSearchForEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.beiShipmentEntryCommodityValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.beiShipmentEntryWeightValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.beiShipmentEntryCopiesValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.beiShipmentLogSearchByEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.beiShipmentLogSearchForEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.beiShipmentLogPeriodEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.beiShipmentLogPeriodFromDateEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.beiShipmentLogPeriodToDateEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        Me.tcMain.SuspendLayout()
        Me.tpHome.SuspendLayout()
        Me.pnlHome.SuspendLayout()
        CType(Me.gcHomeQuickLinks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcHomeQuickLinks.SuspendLayout()
        Me.tlpHomeQuickLinks.SuspendLayout()
        CType(Me.pbNewShipment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbImportShipments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbNewPickup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbManifest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcHomeShipmentsTracking, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcHomeShipmentsTracking.SuspendLayout()
        Me.tlpShipmentTrackingHome.SuspendLayout()
        CType(Me.gcHomeNews, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcHomeNews.SuspendLayout()
        Me.tlpHomeNews.SuspendLayout()
        CType(Me.picNews1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNews2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNews3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNews4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNews5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcHomeStayConnected, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcHomeStayConnected.SuspendLayout()
        Me.tlpHomeStayConnected.SuspendLayout()
        CType(Me.pbRSS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbFacebook, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbTwitter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbQuadetro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcHomeAccountInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcHomeAccountInformation.SuspendLayout()
        Me.tlpHomeAccountInformation.SuspendLayout()
        CType(Me.gcHomeSystemStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcHomeSystemStatus.SuspendLayout()
        Me.tlpHomeSystemStatus.SuspendLayout()
        Me.tpShipmentEntry.SuspendLayout()
        Me.pnlShipmentEntry.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        CType(Me.NavBarControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdShipmentEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvShipmentEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPictureEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemImageEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpShipmentLog.SuspendLayout()
        Me.pnlShipmentLog.SuspendLayout()
        CType(Me.grdShipmentLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvShipmentLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPictureEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemHyperLinkEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositoryItemMemoEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.crdvShipmentLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpAddressBook.SuspendLayout()
        Me.pnlAddressBook.SuspendLayout()
        CType(Me.grdAddressBook, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvAddressBook, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemImageEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbTracking.SuspendLayout()
        Me.pnlTrackingServices.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.NavBarControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavBarControl1.SuspendLayout()
        Me.NavBarGroupControlContainer1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.NavBarGroupControlContainer2.SuspendLayout()
        Me.tlpTrackByReference.SuspendLayout()
        Me.NavBarGroupControlContainer3.SuspendLayout()
        Me.tlpTrackByDate.SuspendLayout()
        Me.tlpTrackFromDate.SuspendLayout()
        Me.tlpTrackToDate.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.grdTrackingRequests, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvTrackingRequests, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdTrackingResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvTrackingResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemHyperLinkEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpPickups.SuspendLayout()
        Me.pnlPickupServices.SuspendLayout()
        CType(Me.grdPickups, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvPickups, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcMain
        '
        resources.ApplyResources(Me.rcMain, "rcMain")
        Me.rcMain.ApplicationButtonDropDownControl = Me.appmnuMain
        Me.rcMain.ApplicationIcon = My.Resources.Resources.application_icon_flat
        Me.rcMain.ExpandCollapseItem.Id = 0
        Me.rcMain.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcMain.ExpandCollapseItem, Me.bbiAppMenuNewShipment, Me.bbiAppMenuNewAddressBook, Me.bbiAppMenuNewPickup, Me.bbiAppMenuExit, Me.bbiQuickAccessNewShipment, Me.bbiQuickAccessImportData, Me.bbiQuickAccessNewPickup, Me.bbiQuickAccessEndOfDayManifest, Me.bbiHomeQuickTour, Me.bbiHomeWhatsNew, Me.bbiHomeSOS, Me.bbiHomeCheckForUpgrades, Me.bbiHomeRateCalculator, Me.bbiQuotations, Me.bbiHomeRefresh, Me.bbiHomeChangePassword, Me.bsiSkins, Me.bsiLanguages, Me.bbiShipmentEntryNew, Me.bbiShipmentEntryEdit, Me.bbiShipmentEntryDelete, Me.bbiShipmentEntryDuplicate, Me.bbiShipmentEntryPrint, Me.bbiShipmentEntryPreview, Me.bbiShipmentEntryPrintInvoices, Me.bbiShipmentEntryCommercialInvoice, Me.bbiShipmentEntryPickup, Me.bbiShipmentEntryPriceShipment, Me.bbiShipmentEntryCalculateRate, Me.bbiShipmentEntryScanToPrint, Me.bbiShipmentEntryRefresh, Me.bbiShipmentEntrySelectAll, Me.bbiShipmentEntryShowColumnChooser, Me.bbiShipmentEntryImportData, Me.bbiShipmentEntryExportData, Me.bbiShipmentEntryManifest, Me.bbiShipmentEntryManifestToFile, Me.bbiShipmentLogViews, Me.bbiShipmentLogTrack, Me.bbiShipmentLogPreviewWaybill, Me.bbiShipmentLogPreviewManifest, Me.bbiShipmentLogCommercialInvoice, Me.bbiShipmentLogRefreshView, Me.bbiShipmentLogClearManifest, Me.bbiShipmentLogShowColumnChooser, Me.bbiShipmentLogPrintList, Me.bbiShipmentLogExport, Me.beiShipmentLogSearchBy, Me.beiShipmentLogSearchFor, Me.beiShipmentLogPeriod, Me.beiShipmentLogPeriodFromDate, Me.beiShipmentLogPeriodToDate, Me.bbiShipmentLogSearch, Me.bbiShipmentLogClearSearch, Me.bbiAddressBookNew, Me.bbiAddressBookEdit, Me.bbiAddressBookDelete, Me.bbiAddressBookShipToSelected, Me.bbiAddressBookRefreshView, Me.bbiAddressBookShowColumnChooser, Me.bbiAddressBookImport, Me.bbiAddressBookExport, Me.bbiAddressBookBackup, Me.bbiAddressBookRestore, Me.beiAddressBookSearchBy, Me.beiAddressBookSearchFor, Me.bbiAddressBookSearch, Me.bbiAddressBookClearSearch, Me.bbiTrackingStart, Me.bbiTrackingRemoveEntry, Me.bbiTrackingExport, Me.bbiPickupsCreate, Me.bbiPickupsCancel, Me.bbiPickupsRecordsExport, Me.bbiPickupsCurrentViewRefresh, Me.bbiPickupsShowColumnChooser, Me.bbiSettingsApplicationSettings, Me.bbiSettingsShipmentDefaults, Me.bbiSettingsPickupDefaults, Me.bbiSettingsCommoditiesShipperRefrences, Me.bbiSettingsConnections, Me.bbiSettingsRefreshStock, Me.bbiViewStockRanges, Me.bbiSettingsScanToPrint, Me.bbiSettingsSystemInformation, Me.bbiSettingsChangeDBPath, Me.bbiSettingsDBBackup, Me.bbiSettingsDBRestore, Me.bbiSettingsDBCompact, Me.bbiSettingsAccounts, Me.bbiSettingsManageSecurity, Me.bbiSettingsRegistration, Me.bsiLoggedInUserName})
        Me.rcMain.MaxItemId = 94
        Me.rcMain.Name = "rcMain"
        Me.rcMain.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpHome, Me.rpShipmentEntry, Me.rpShipmentLog, Me.rpAddressBook, Me.rpTracking, Me.rpPickups, Me.rpSettings})
        Me.rcMain.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.beiAddressBookSearchByEdit, Me.beiAddressBookSearchForEdit, Me.beiShipmentEntryCommodityValue, Me.beiShipmentEntryWeightValue, Me.beiShipmentEntryCopiesValue, Me.beiShipmentLogSearchByEdit, Me.beiShipmentLogSearchForEdit, Me.beiShipmentLogPeriodEdit, Me.beiShipmentLogPeriodFromDateEdit, Me.beiShipmentLogPeriodToDateEdit})
        Me.rcMain.ShowToolbarCustomizeItem = False
        Me.rcMain.StatusBar = Me.RibbonStatusBar
        Me.rcMain.Toolbar.ItemLinks.Add(Me.bbiQuickAccessNewShipment)
        Me.rcMain.Toolbar.ItemLinks.Add(Me.bbiQuickAccessImportData)
        Me.rcMain.Toolbar.ItemLinks.Add(Me.bbiQuickAccessNewPickup)
        Me.rcMain.Toolbar.ItemLinks.Add(Me.bbiQuickAccessEndOfDayManifest)
        Me.rcMain.Toolbar.ShowCustomizeItem = False
        '
        'appmnuMain
        '
        Me.appmnuMain.ItemLinks.Add(Me.bbiAppMenuNewShipment)
        Me.appmnuMain.ItemLinks.Add(Me.bbiAppMenuNewAddressBook)
        Me.appmnuMain.ItemLinks.Add(Me.bbiAppMenuNewPickup)
        Me.appmnuMain.ItemLinks.Add(Me.bbiAppMenuExit, True)
        Me.appmnuMain.Name = "appmnuMain"
        Me.appmnuMain.Ribbon = Me.rcMain
        '
        'bbiAppMenuNewShipment
        '
        resources.ApplyResources(Me.bbiAppMenuNewShipment, "bbiAppMenuNewShipment")
        Me.bbiAppMenuNewShipment.Id = 1
        Me.bbiAppMenuNewShipment.LargeGlyph = My.Resources.Resources.new_shipment_32
        Me.bbiAppMenuNewShipment.Name = "bbiAppMenuNewShipment"
        '
        'bbiAppMenuNewAddressBook
        '
        resources.ApplyResources(Me.bbiAppMenuNewAddressBook, "bbiAppMenuNewAddressBook")
        Me.bbiAppMenuNewAddressBook.Id = 2
        Me.bbiAppMenuNewAddressBook.LargeGlyph = My.Resources.Resources.new_entry_32
        Me.bbiAppMenuNewAddressBook.Name = "bbiAppMenuNewAddressBook"
        '
        'bbiAppMenuNewPickup
        '
        resources.ApplyResources(Me.bbiAppMenuNewPickup, "bbiAppMenuNewPickup")
        Me.bbiAppMenuNewPickup.Id = 3
        Me.bbiAppMenuNewPickup.LargeGlyph = My.Resources.Resources.schedule_pickup_32
        Me.bbiAppMenuNewPickup.Name = "bbiAppMenuNewPickup"
        '
        'bbiAppMenuExit
        '
        resources.ApplyResources(Me.bbiAppMenuExit, "bbiAppMenuExit")
        Me.bbiAppMenuExit.Id = 4
        Me.bbiAppMenuExit.LargeGlyph = My.Resources.Resources.Exit_32
        Me.bbiAppMenuExit.Name = "bbiAppMenuExit"
        '
        'bbiQuickAccessNewShipment
        '
        resources.ApplyResources(Me.bbiQuickAccessNewShipment, "bbiQuickAccessNewShipment")
        Me.bbiQuickAccessNewShipment.Id = 5
        Me.bbiQuickAccessNewShipment.Glyph = My.Resources.Resources.new_shipment_16
        Me.bbiQuickAccessNewShipment.Name = "bbiQuickAccessNewShipment"
        '
        'bbiQuickAccessImportData
        '
        resources.ApplyResources(Me.bbiQuickAccessImportData, "bbiQuickAccessImportData")
        Me.bbiQuickAccessImportData.Id = 6
        Me.bbiQuickAccessImportData.Glyph = My.Resources.Resources.import_data_16
        Me.bbiQuickAccessImportData.Name = "bbiQuickAccessImportData"
        '
        'bbiQuickAccessNewPickup
        '
        resources.ApplyResources(Me.bbiQuickAccessNewPickup, "bbiQuickAccessNewPickup")
        Me.bbiQuickAccessNewPickup.Id = 7
        Me.bbiQuickAccessNewPickup.Glyph = My.Resources.Resources.schedule_pickup_16
        Me.bbiQuickAccessNewPickup.Name = "bbiQuickAccessNewPickup"
        '
        'bbiQuickAccessEndOfDayManifest
        '
        resources.ApplyResources(Me.bbiQuickAccessEndOfDayManifest, "bbiQuickAccessEndOfDayManifest")
        Me.bbiQuickAccessEndOfDayManifest.Id = 8
        Me.bbiQuickAccessEndOfDayManifest.Glyph = My.Resources.Resources.finalize_shipments_16
        Me.bbiQuickAccessEndOfDayManifest.Name = "bbiQuickAccessEndOfDayManifest"
        '
        'bbiHomeQuickTour
        '
        resources.ApplyResources(Me.bbiHomeQuickTour, "bbiHomeQuickTour")
        Me.bbiHomeQuickTour.Id = 9
        Me.bbiHomeQuickTour.LargeGlyph = My.Resources.Resources.quick_tour_32
        Me.bbiHomeQuickTour.Name = "bbiHomeQuickTour"
        '
        'bbiHomeWhatsNew
        '
        resources.ApplyResources(Me.bbiHomeWhatsNew, "bbiHomeWhatsNew")
        Me.bbiHomeWhatsNew.Id = 10
        Me.bbiHomeWhatsNew.LargeGlyph = My.Resources.Resources.WhatsNew
        Me.bbiHomeWhatsNew.Name = "bbiHomeWhatsNew"
        '
        'bbiHomeSOS
        '
        resources.ApplyResources(Me.bbiHomeSOS, "bbiHomeSOS")
        Me.bbiHomeSOS.Id = 11
        Me.bbiHomeSOS.LargeGlyph = My.Resources.Resources.SOS
        Me.bbiHomeSOS.Name = "bbiHomeSOS"
        '
        'bbiHomeCheckForUpgrades
        '
        resources.ApplyResources(Me.bbiHomeCheckForUpgrades, "bbiHomeCheckForUpgrades")
        Me.bbiHomeCheckForUpgrades.Id = 12
        Me.bbiHomeCheckForUpgrades.LargeGlyph = My.Resources.Resources.check_for_upgrades_32
        Me.bbiHomeCheckForUpgrades.Name = "bbiHomeCheckForUpgrades"
        '
        'bbiHomeRateCalculator
        '
        resources.ApplyResources(Me.bbiHomeRateCalculator, "bbiHomeRateCalculator")
        Me.bbiHomeRateCalculator.Id = 13
        Me.bbiHomeRateCalculator.LargeGlyph = My.Resources.Resources.calculate_rates_32
        Me.bbiHomeRateCalculator.Name = "bbiHomeRateCalculator"
        '
        'bbiQuotations
        '
        resources.ApplyResources(Me.bbiQuotations, "bbiQuotations")
        Me.bbiQuotations.Id = 14
        Me.bbiQuotations.LargeGlyph = My.Resources.Resources.calculate_rates_321
        Me.bbiQuotations.Name = "bbiQuotations"
        '
        'bbiHomeRefresh
        '
        resources.ApplyResources(Me.bbiHomeRefresh, "bbiHomeRefresh")
        Me.bbiHomeRefresh.Id = 15
        Me.bbiHomeRefresh.LargeGlyph = My.Resources.Resources.refresh_32
        Me.bbiHomeRefresh.Name = "bbiHomeRefresh"
        '
        'bbiHomeChangePassword
        '
        resources.ApplyResources(Me.bbiHomeChangePassword, "bbiHomeChangePassword")
        Me.bbiHomeChangePassword.Id = 16
        Me.bbiHomeChangePassword.LargeGlyph = My.Resources.Resources.ChangePassword_Red
        Me.bbiHomeChangePassword.Name = "bbiHomeChangePassword"
        '
        'bsiSkins
        '
        resources.ApplyResources(Me.bsiSkins, "bsiSkins")
        Me.bsiSkins.Id = 17
        Me.bsiSkins.Name = "bsiSkins"
        Me.bsiSkins.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'bsiLanguages
        '
        resources.ApplyResources(Me.bsiLanguages, "bsiLanguages")
        Me.bsiLanguages.Id = 18
        Me.bsiLanguages.Glyph = My.Resources.Resources.english_16
        Me.bsiLanguages.Name = "bsiLanguages"
        Me.bsiLanguages.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'bbiShipmentEntryNew
        '
        resources.ApplyResources(Me.bbiShipmentEntryNew, "bbiShipmentEntryNew")
        Me.bbiShipmentEntryNew.Id = 19
        Me.bbiShipmentEntryNew.LargeGlyph = My.Resources.Resources.new_shipment_32
        Me.bbiShipmentEntryNew.Name = "bbiShipmentEntryNew"
        '
        'bbiShipmentEntryEdit
        '
        resources.ApplyResources(Me.bbiShipmentEntryEdit, "bbiShipmentEntryEdit")
        Me.bbiShipmentEntryEdit.Id = 20
        Me.bbiShipmentEntryEdit.LargeGlyph = My.Resources.Resources.edit_shipment_32
        Me.bbiShipmentEntryEdit.Name = "bbiShipmentEntryEdit"
        '
        'bbiShipmentEntryDelete
        '
        resources.ApplyResources(Me.bbiShipmentEntryDelete, "bbiShipmentEntryDelete")
        Me.bbiShipmentEntryDelete.Id = 21
        Me.bbiShipmentEntryDelete.LargeGlyph = My.Resources.Resources.delet_shipment_32
        Me.bbiShipmentEntryDelete.Name = "bbiShipmentEntryDelete"
        '
        'bbiShipmentEntryDuplicate
        '
        resources.ApplyResources(Me.bbiShipmentEntryDuplicate, "bbiShipmentEntryDuplicate")
        Me.bbiShipmentEntryDuplicate.Id = 22
        Me.bbiShipmentEntryDuplicate.LargeGlyph = My.Resources.Resources.duplicate_shipment_32
        Me.bbiShipmentEntryDuplicate.Name = "bbiShipmentEntryDuplicate"
        '
        'bbiShipmentEntryPrint
        '
        resources.ApplyResources(Me.bbiShipmentEntryPrint, "bbiShipmentEntryPrint")
        Me.bbiShipmentEntryPrint.Id = 23
        Me.bbiShipmentEntryPrint.LargeGlyph = My.Resources.Resources.print_and_preview_label_32
        Me.bbiShipmentEntryPrint.Name = "bbiShipmentEntryPrint"
        '
        'bbiShipmentEntryPreview
        '
        resources.ApplyResources(Me.bbiShipmentEntryPreview, "bbiShipmentEntryPreview")
        Me.bbiShipmentEntryPreview.Id = 24
        Me.bbiShipmentEntryPreview.LargeGlyph = My.Resources.Resources.Preview_32
        Me.bbiShipmentEntryPreview.Name = "bbiShipmentEntryPreview"
        '
        'bbiShipmentEntryPrintInvoices
        '
        resources.ApplyResources(Me.bbiShipmentEntryPrintInvoices, "bbiShipmentEntryPrintInvoices")
        Me.bbiShipmentEntryPrintInvoices.Id = 25
        Me.bbiShipmentEntryPrintInvoices.LargeGlyph = My.Resources.Resources.commercial_invoice_321
        Me.bbiShipmentEntryPrintInvoices.Name = "bbiShipmentEntryPrintInvoices"
        '
        'bbiShipmentEntryCommercialInvoice
        '
        resources.ApplyResources(Me.bbiShipmentEntryCommercialInvoice, "bbiShipmentEntryCommercialInvoice")
        Me.bbiShipmentEntryCommercialInvoice.Id = 26
        Me.bbiShipmentEntryCommercialInvoice.LargeGlyph = My.Resources.Resources.commercial_invoice_32
        Me.bbiShipmentEntryCommercialInvoice.Name = "bbiShipmentEntryCommercialInvoice"
        '
        'bbiShipmentEntryPickup
        '
        resources.ApplyResources(Me.bbiShipmentEntryPickup, "bbiShipmentEntryPickup")
        Me.bbiShipmentEntryPickup.Id = 27
        Me.bbiShipmentEntryPickup.LargeGlyph = My.Resources.Resources.schedule_pickup_32
        Me.bbiShipmentEntryPickup.Name = "bbiShipmentEntryPickup"
        '
        'bbiShipmentEntryPriceShipment
        '
        resources.ApplyResources(Me.bbiShipmentEntryPriceShipment, "bbiShipmentEntryPriceShipment")
        Me.bbiShipmentEntryPriceShipment.Id = 28
        Me.bbiShipmentEntryPriceShipment.LargeGlyph = My.Resources.Resources.calculate_rates_321
        Me.bbiShipmentEntryPriceShipment.Name = "bbiShipmentEntryPriceShipment"
        '
        'bbiShipmentEntryCalculateRate
        '
        resources.ApplyResources(Me.bbiShipmentEntryCalculateRate, "bbiShipmentEntryCalculateRate")
        Me.bbiShipmentEntryCalculateRate.Id = 29
        Me.bbiShipmentEntryCalculateRate.LargeGlyph = My.Resources.Resources.calculate_rates_322
        Me.bbiShipmentEntryCalculateRate.Name = "bbiShipmentEntryCalculateRate"
        '
        'bbiShipmentEntryScanToPrint
        '
        resources.ApplyResources(Me.bbiShipmentEntryScanToPrint, "bbiShipmentEntryScanToPrint")
        Me.bbiShipmentEntryScanToPrint.Id = 30
        Me.bbiShipmentEntryScanToPrint.LargeGlyph = My.Resources.Resources.ScanToPrint_32
        Me.bbiShipmentEntryScanToPrint.Name = "bbiShipmentEntryScanToPrint"
        '
        'bbiShipmentEntryRefresh
        '
        resources.ApplyResources(Me.bbiShipmentEntryRefresh, "bbiShipmentEntryRefresh")
        Me.bbiShipmentEntryRefresh.Id = 31
        Me.bbiShipmentEntryRefresh.LargeGlyph = My.Resources.Resources.refresh_32
        Me.bbiShipmentEntryRefresh.Name = "bbiShipmentEntryRefresh"
        '
        'bbiShipmentEntrySelectAll
        '
        resources.ApplyResources(Me.bbiShipmentEntrySelectAll, "bbiShipmentEntrySelectAll")
        Me.bbiShipmentEntrySelectAll.Id = 32
        Me.bbiShipmentEntrySelectAll.LargeGlyph = My.Resources.Resources.select_all_records_32
        Me.bbiShipmentEntrySelectAll.Name = "bbiShipmentEntrySelectAll"
        '
        'bbiShipmentEntryShowColumnChooser
        '
        resources.ApplyResources(Me.bbiShipmentEntryShowColumnChooser, "bbiShipmentEntryShowColumnChooser")
        Me.bbiShipmentEntryShowColumnChooser.Id = 33
        Me.bbiShipmentEntryShowColumnChooser.Glyph = My.Resources.Resources.ShowColumnChooser_16
        Me.bbiShipmentEntryShowColumnChooser.Name = "bbiShipmentEntryShowColumnChooser"
        Me.bbiShipmentEntryShowColumnChooser.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'bbiShipmentEntryImportData
        '
        resources.ApplyResources(Me.bbiShipmentEntryImportData, "bbiShipmentEntryImportData")
        Me.bbiShipmentEntryImportData.Id = 34
        Me.bbiShipmentEntryImportData.LargeGlyph = My.Resources.Resources.import_data_32
        Me.bbiShipmentEntryImportData.Name = "bbiShipmentEntryImportData"
        '
        'bbiShipmentEntryExportData
        '
        resources.ApplyResources(Me.bbiShipmentEntryExportData, "bbiShipmentEntryExportData")
        Me.bbiShipmentEntryExportData.Id = 35
        Me.bbiShipmentEntryExportData.LargeGlyph = My.Resources.Resources.export_data_32
        Me.bbiShipmentEntryExportData.Name = "bbiShipmentEntryExportData"
        '
        'bbiShipmentEntryManifest
        '
        resources.ApplyResources(Me.bbiShipmentEntryManifest, "bbiShipmentEntryManifest")
        Me.bbiShipmentEntryManifest.Id = 36
        Me.bbiShipmentEntryManifest.LargeGlyph = My.Resources.Resources.finalize_shipments_32
        Me.bbiShipmentEntryManifest.Name = "bbiShipmentEntryManifest"
        '
        'bbiShipmentEntryManifestToFile
        '
        resources.ApplyResources(Me.bbiShipmentEntryManifestToFile, "bbiShipmentEntryManifestToFile")
        Me.bbiShipmentEntryManifestToFile.Id = 37
        Me.bbiShipmentEntryManifestToFile.LargeGlyph = My.Resources.Resources.finalize_shipments_to_file_32
        Me.bbiShipmentEntryManifestToFile.Name = "bbiShipmentEntryManifestToFile"
        '
        'bbiShipmentLogViews
        '
        resources.ApplyResources(Me.bbiShipmentLogViews, "bbiShipmentLogViews")
        Me.bbiShipmentLogViews.Id = 38
        Me.bbiShipmentLogViews.LargeGlyph = My.Resources.Resources.Views_32
        Me.bbiShipmentLogViews.Name = "bbiShipmentLogViews"
        '
        'bbiShipmentLogTrack
        '
        resources.ApplyResources(Me.bbiShipmentLogTrack, "bbiShipmentLogTrack")
        Me.bbiShipmentLogTrack.Id = 39
        Me.bbiShipmentLogTrack.LargeGlyph = My.Resources.Resources.track_32
        Me.bbiShipmentLogTrack.Name = "bbiShipmentLogTrack"
        '
        'bbiShipmentLogPreviewWaybill
        '
        resources.ApplyResources(Me.bbiShipmentLogPreviewWaybill, "bbiShipmentLogPreviewWaybill")
        Me.bbiShipmentLogPreviewWaybill.Id = 40
        Me.bbiShipmentLogPreviewWaybill.LargeGlyph = My.Resources.Resources.preview_label_32
        Me.bbiShipmentLogPreviewWaybill.Name = "bbiShipmentLogPreviewWaybill"
        '
        'bbiShipmentLogPreviewManifest
        '
        resources.ApplyResources(Me.bbiShipmentLogPreviewManifest, "bbiShipmentLogPreviewManifest")
        Me.bbiShipmentLogPreviewManifest.Id = 41
        Me.bbiShipmentLogPreviewManifest.LargeGlyph = My.Resources.Resources.Preview_321
        Me.bbiShipmentLogPreviewManifest.Name = "bbiShipmentLogPreviewManifest"
        '
        'bbiShipmentLogCommercialInvoice
        '
        resources.ApplyResources(Me.bbiShipmentLogCommercialInvoice, "bbiShipmentLogCommercialInvoice")
        Me.bbiShipmentLogCommercialInvoice.Id = 42
        Me.bbiShipmentLogCommercialInvoice.LargeGlyph = My.Resources.Resources.commercial_invoice_321
        Me.bbiShipmentLogCommercialInvoice.Name = "bbiShipmentLogCommercialInvoice"
        '
        'bbiShipmentLogRefreshView
        '
        resources.ApplyResources(Me.bbiShipmentLogRefreshView, "bbiShipmentLogRefreshView")
        Me.bbiShipmentLogRefreshView.Id = 43
        Me.bbiShipmentLogRefreshView.LargeGlyph = My.Resources.Resources.refresh_321
        Me.bbiShipmentLogRefreshView.Name = "bbiShipmentLogRefreshView"
        '
        'bbiShipmentLogClearManifest
        '
        resources.ApplyResources(Me.bbiShipmentLogClearManifest, "bbiShipmentLogClearManifest")
        Me.bbiShipmentLogClearManifest.Id = 44
        Me.bbiShipmentLogClearManifest.LargeGlyph = My.Resources.Resources.delete_entry_32
        Me.bbiShipmentLogClearManifest.Name = "bbiShipmentLogClearManifest"
        '
        'bbiShipmentLogShowColumnChooser
        '
        resources.ApplyResources(Me.bbiShipmentLogShowColumnChooser, "bbiShipmentLogShowColumnChooser")
        Me.bbiShipmentLogShowColumnChooser.Id = 45
        Me.bbiShipmentLogShowColumnChooser.Glyph = My.Resources.Resources.ShowColumnChooser_16
        Me.bbiShipmentLogShowColumnChooser.Name = "bbiShipmentLogShowColumnChooser"
        Me.bbiShipmentLogShowColumnChooser.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'bbiShipmentLogPrintList
        '
        resources.ApplyResources(Me.bbiShipmentLogPrintList, "bbiShipmentLogPrintList")
        Me.bbiShipmentLogPrintList.Id = 46
        Me.bbiShipmentLogPrintList.LargeGlyph = My.Resources.Resources.print_list_32
        Me.bbiShipmentLogPrintList.Name = "bbiShipmentLogPrintList"
        '
        'bbiShipmentLogExport
        '
        resources.ApplyResources(Me.bbiShipmentLogExport, "bbiShipmentLogExport")
        Me.bbiShipmentLogExport.Id = 47
        Me.bbiShipmentLogExport.LargeGlyph = My.Resources.Resources.export_data_321
        Me.bbiShipmentLogExport.Name = "bbiShipmentLogExport"
        '
        'beiShipmentLogSearchBy
        '
        resources.ApplyResources(Me.beiShipmentLogSearchBy, "beiShipmentLogSearchBy")
        Me.beiShipmentLogSearchBy.Edit = Me.beiShipmentLogSearchByEdit
        Me.beiShipmentLogSearchBy.Id = 48
        Me.beiShipmentLogSearchBy.Name = "beiShipmentLogSearchBy"
        Me.beiShipmentLogSearchBy.Width = 150
        '
        'beiShipmentLogSearchFor
        '
        resources.ApplyResources(Me.beiShipmentLogSearchFor, "beiShipmentLogSearchFor")
        Me.beiShipmentLogSearchFor.Edit = Me.beiShipmentLogSearchForEdit
        Me.beiShipmentLogSearchFor.Id = 49
        Me.beiShipmentLogSearchFor.Name = "beiShipmentLogSearchFor"
        Me.beiShipmentLogSearchFor.Width = 150
        '
        'beiShipmentLogPeriod
        '
        resources.ApplyResources(Me.beiShipmentLogPeriod, "beiShipmentLogPeriod")
        Me.beiShipmentLogPeriod.Edit = Me.beiShipmentLogPeriodEdit
        Me.beiShipmentLogPeriod.Id = 50
        Me.beiShipmentLogPeriod.Name = "beiShipmentLogPeriod"
        Me.beiShipmentLogPeriod.Width = 120
        '
        'beiShipmentLogPeriodFromDate
        '
        resources.ApplyResources(Me.beiShipmentLogPeriodFromDate, "beiShipmentLogPeriodFromDate")
        Me.beiShipmentLogPeriodFromDate.Edit = Me.beiShipmentLogPeriodFromDateEdit
        Me.beiShipmentLogPeriodFromDate.Id = 51
        Me.beiShipmentLogPeriodFromDate.Name = "beiShipmentLogPeriodFromDate"
        Me.beiShipmentLogPeriodFromDate.Width = 100
        '
        'beiShipmentLogPeriodToDate
        '
        resources.ApplyResources(Me.beiShipmentLogPeriodToDate, "beiShipmentLogPeriodToDate")
        Me.beiShipmentLogPeriodToDate.Edit = Me.beiShipmentLogPeriodToDateEdit
        Me.beiShipmentLogPeriodToDate.Id = 52
        Me.beiShipmentLogPeriodToDate.Name = "beiShipmentLogPeriodToDate"
        Me.beiShipmentLogPeriodToDate.Width = 100
        '
        'bbiShipmentLogSearch
        '
        resources.ApplyResources(Me.bbiShipmentLogSearch, "bbiShipmentLogSearch")
        Me.bbiShipmentLogSearch.Id = 53
        Me.bbiShipmentLogSearch.Glyph = My.Resources.Resources.search_16
        Me.bbiShipmentLogSearch.Name = "bbiShipmentLogSearch"
        Me.bbiShipmentLogSearch.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'bbiShipmentLogClearSearch
        '
        resources.ApplyResources(Me.bbiShipmentLogClearSearch, "bbiShipmentLogClearSearch")
        Me.bbiShipmentLogClearSearch.Id = 54
        Me.bbiShipmentLogClearSearch.Glyph = My.Resources.Resources.clear_search_results_16
        Me.bbiShipmentLogClearSearch.Name = "bbiShipmentLogClearSearch"
        Me.bbiShipmentLogClearSearch.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'bbiAddressBookNew
        '
        resources.ApplyResources(Me.bbiAddressBookNew, "bbiAddressBookNew")
        Me.bbiAddressBookNew.Id = 55
        Me.bbiAddressBookNew.LargeGlyph = My.Resources.Resources.new_entry_32
        Me.bbiAddressBookNew.Name = "bbiAddressBookNew"
        '
        'bbiAddressBookEdit
        '
        resources.ApplyResources(Me.bbiAddressBookEdit, "bbiAddressBookEdit")
        Me.bbiAddressBookEdit.Id = 56
        Me.bbiAddressBookEdit.LargeGlyph = My.Resources.Resources.edit_entry_32
        Me.bbiAddressBookEdit.Name = "bbiAddressBookEdit"
        '
        'bbiAddressBookDelete
        '
        resources.ApplyResources(Me.bbiAddressBookDelete, "bbiAddressBookDelete")
        Me.bbiAddressBookDelete.Id = 57
        Me.bbiAddressBookDelete.LargeGlyph = My.Resources.Resources.delete_entry_32
        Me.bbiAddressBookDelete.Name = "bbiAddressBookDelete"
        '
        'bbiAddressBookShipToSelected
        '
        resources.ApplyResources(Me.bbiAddressBookShipToSelected, "bbiAddressBookShipToSelected")
        Me.bbiAddressBookShipToSelected.Id = 58
        Me.bbiAddressBookShipToSelected.LargeGlyph = My.Resources.Resources.ship_to_selected_32
        Me.bbiAddressBookShipToSelected.Name = "bbiAddressBookShipToSelected"
        '
        'bbiAddressBookRefreshView
        '
        resources.ApplyResources(Me.bbiAddressBookRefreshView, "bbiAddressBookRefreshView")
        Me.bbiAddressBookRefreshView.Id = 59
        Me.bbiAddressBookRefreshView.LargeGlyph = My.Resources.Resources.refresh_32
        Me.bbiAddressBookRefreshView.Name = "bbiAddressBookRefreshView"
        '
        'bbiAddressBookShowColumnChooser
        '
        resources.ApplyResources(Me.bbiAddressBookShowColumnChooser, "bbiAddressBookShowColumnChooser")
        Me.bbiAddressBookShowColumnChooser.Id = 60
        Me.bbiAddressBookShowColumnChooser.Glyph = My.Resources.Resources.ShowColumnChooser_16
        Me.bbiAddressBookShowColumnChooser.Name = "bbiAddressBookShowColumnChooser"
        Me.bbiAddressBookShowColumnChooser.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'bbiAddressBookImport
        '
        resources.ApplyResources(Me.bbiAddressBookImport, "bbiAddressBookImport")
        Me.bbiAddressBookImport.Id = 61
        Me.bbiAddressBookImport.LargeGlyph = My.Resources.Resources.import_data_321
        Me.bbiAddressBookImport.Name = "bbiAddressBookImport"
        '
        'bbiAddressBookExport
        '
        resources.ApplyResources(Me.bbiAddressBookExport, "bbiAddressBookExport")
        Me.bbiAddressBookExport.Id = 62
        Me.bbiAddressBookExport.LargeGlyph = My.Resources.Resources.export_data_322
        Me.bbiAddressBookExport.Name = "bbiAddressBookExport"
        '
        'bbiAddressBookBackup
        '
        resources.ApplyResources(Me.bbiAddressBookBackup, "bbiAddressBookBackup")
        Me.bbiAddressBookBackup.Id = 63
        Me.bbiAddressBookBackup.LargeGlyph = My.Resources.Resources.address_book_backup_32
        Me.bbiAddressBookBackup.Name = "bbiAddressBookBackup"
        '
        'bbiAddressBookRestore
        '
        resources.ApplyResources(Me.bbiAddressBookRestore, "bbiAddressBookRestore")
        Me.bbiAddressBookRestore.Id = 64
        Me.bbiAddressBookRestore.LargeGlyph = My.Resources.Resources.address_book_restore_32
        Me.bbiAddressBookRestore.Name = "bbiAddressBookRestore"
        '
        'beiAddressBookSearchBy
        '
        resources.ApplyResources(Me.beiAddressBookSearchBy, "beiAddressBookSearchBy")
        Me.beiAddressBookSearchBy.Edit = Me.beiAddressBookSearchByEdit
        Me.beiAddressBookSearchBy.Id = 65
        Me.beiAddressBookSearchBy.Name = "beiAddressBookSearchBy"
        Me.beiAddressBookSearchBy.Width = 150
        '
        'beiAddressBookSearchFor
        '
        resources.ApplyResources(Me.beiAddressBookSearchFor, "beiAddressBookSearchFor")
        Me.beiAddressBookSearchFor.Edit = Me.beiAddressBookSearchForEdit
        Me.beiAddressBookSearchFor.Id = 66
        Me.beiAddressBookSearchFor.Name = "beiAddressBookSearchFor"
        Me.beiAddressBookSearchFor.Width = 150
        '
        'bbiAddressBookSearch
        '
        resources.ApplyResources(Me.bbiAddressBookSearch, "bbiAddressBookSearch")
        Me.bbiAddressBookSearch.Id = 67
        Me.bbiAddressBookSearch.Glyph = My.Resources.Resources.search_16
        Me.bbiAddressBookSearch.Name = "bbiAddressBookSearch"
        Me.bbiAddressBookSearch.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'bbiAddressBookClearSearch
        '
        resources.ApplyResources(Me.bbiAddressBookClearSearch, "bbiAddressBookClearSearch")
        Me.bbiAddressBookClearSearch.Id = 68
        Me.bbiAddressBookClearSearch.Glyph = My.Resources.Resources.search_clear_16
        Me.bbiAddressBookClearSearch.Name = "bbiAddressBookClearSearch"
        Me.bbiAddressBookClearSearch.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'bbiTrackingStart
        '
        resources.ApplyResources(Me.bbiTrackingStart, "bbiTrackingStart")
        Me.bbiTrackingStart.Id = 69
        Me.bbiTrackingStart.LargeGlyph = My.Resources.Resources.track_321
        Me.bbiTrackingStart.Name = "bbiTrackingStart"
        '
        'bbiTrackingRemoveEntry
        '
        resources.ApplyResources(Me.bbiTrackingRemoveEntry, "bbiTrackingRemoveEntry")
        Me.bbiTrackingRemoveEntry.Id = 70
        Me.bbiTrackingRemoveEntry.LargeGlyph = My.Resources.Resources.remove_from_tracking_que_32
        Me.bbiTrackingRemoveEntry.Name = "bbiTrackingRemoveEntry"
        '
        'bbiTrackingExport
        '
        resources.ApplyResources(Me.bbiTrackingExport, "bbiTrackingExport")
        Me.bbiTrackingExport.Id = 71
        Me.bbiTrackingExport.LargeGlyph = My.Resources.Resources.export_tracking_results_32
        Me.bbiTrackingExport.Name = "bbiTrackingExport"
        '
        'bbiPickupsCreate
        '
        resources.ApplyResources(Me.bbiPickupsCreate, "bbiPickupsCreate")
        Me.bbiPickupsCreate.Id = 72
        Me.bbiPickupsCreate.LargeGlyph = My.Resources.Resources.schedule_pickup_32
        Me.bbiPickupsCreate.Name = "bbiPickupsCreate"
        '
        'bbiPickupsCancel
        '
        resources.ApplyResources(Me.bbiPickupsCancel, "bbiPickupsCancel")
        Me.bbiPickupsCancel.Id = 73
        Me.bbiPickupsCancel.LargeGlyph = My.Resources.Resources.cancel_pickup_32
        Me.bbiPickupsCancel.Name = "bbiPickupsCancel"
        '
        'bbiPickupsRecordsExport
        '
        resources.ApplyResources(Me.bbiPickupsRecordsExport, "bbiPickupsRecordsExport")
        Me.bbiPickupsRecordsExport.Id = 74
        Me.bbiPickupsRecordsExport.LargeGlyph = My.Resources.Resources.export_data_32
        Me.bbiPickupsRecordsExport.Name = "bbiPickupsRecordsExport"
        '
        'bbiPickupsCurrentViewRefresh
        '
        resources.ApplyResources(Me.bbiPickupsCurrentViewRefresh, "bbiPickupsCurrentViewRefresh")
        Me.bbiPickupsCurrentViewRefresh.Id = 75
        Me.bbiPickupsCurrentViewRefresh.LargeGlyph = My.Resources.Resources.refresh_32
        Me.bbiPickupsCurrentViewRefresh.Name = "bbiPickupsCurrentViewRefresh"
        '
        'bbiPickupsShowColumnChooser
        '
        resources.ApplyResources(Me.bbiPickupsShowColumnChooser, "bbiPickupsShowColumnChooser")
        Me.bbiPickupsShowColumnChooser.Id = 76
        Me.bbiPickupsShowColumnChooser.Glyph = My.Resources.Resources.ShowColumnChooser_16
        Me.bbiPickupsShowColumnChooser.Name = "bbiPickupsShowColumnChooser"
        Me.bbiPickupsShowColumnChooser.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'bbiSettingsApplicationSettings
        '
        resources.ApplyResources(Me.bbiSettingsApplicationSettings, "bbiSettingsApplicationSettings")
        Me.bbiSettingsApplicationSettings.Id = 77
        Me.bbiSettingsApplicationSettings.LargeGlyph = My.Resources.Resources.application_settings_32
        Me.bbiSettingsApplicationSettings.Name = "bbiSettingsApplicationSettings"
        '
        'bbiSettingsShipmentDefaults
        '
        resources.ApplyResources(Me.bbiSettingsShipmentDefaults, "bbiSettingsShipmentDefaults")
        Me.bbiSettingsShipmentDefaults.Id = 78
        Me.bbiSettingsShipmentDefaults.LargeGlyph = My.Resources.Resources.shipment_defaults_32
        Me.bbiSettingsShipmentDefaults.Name = "bbiSettingsShipmentDefaults"
        '
        'bbiSettingsPickupDefaults
        '
        resources.ApplyResources(Me.bbiSettingsPickupDefaults, "bbiSettingsPickupDefaults")
        Me.bbiSettingsPickupDefaults.Id = 79
        Me.bbiSettingsPickupDefaults.LargeGlyph = My.Resources.Resources.pickup_defaults_32
        Me.bbiSettingsPickupDefaults.Name = "bbiSettingsPickupDefaults"
        '
        'bbiSettingsCommoditiesShipperRefrences
        '
        resources.ApplyResources(Me.bbiSettingsCommoditiesShipperRefrences, "bbiSettingsCommoditiesShipperRefrences")
        Me.bbiSettingsCommoditiesShipperRefrences.Id = 80
        Me.bbiSettingsCommoditiesShipperRefrences.LargeGlyph = My.Resources.Resources.manage_commodities_32
        Me.bbiSettingsCommoditiesShipperRefrences.Name = "bbiSettingsCommoditiesShipperRefrences"
        '
        'bbiSettingsConnections
        '
        resources.ApplyResources(Me.bbiSettingsConnections, "bbiSettingsConnections")
        Me.bbiSettingsConnections.Id = 81
        Me.bbiSettingsConnections.LargeGlyph = My.Resources.Resources.connection_settings_32
        Me.bbiSettingsConnections.Name = "bbiSettingsConnections"
        '
        'bbiSettingsRefreshStock
        '
        resources.ApplyResources(Me.bbiSettingsRefreshStock, "bbiSettingsRefreshStock")
        Me.bbiSettingsRefreshStock.Id = 82
        Me.bbiSettingsRefreshStock.LargeGlyph = My.Resources.Resources.refresh_stock_32
        Me.bbiSettingsRefreshStock.Name = "bbiSettingsRefreshStock"
        '
        'bbiViewStockRanges
        '
        resources.ApplyResources(Me.bbiViewStockRanges, "bbiViewStockRanges")
        Me.bbiViewStockRanges.Id = 83
        Me.bbiViewStockRanges.LargeGlyph = My.Resources.Resources.order_supplies_32
        Me.bbiViewStockRanges.Name = "bbiViewStockRanges"
        '
        'bbiSettingsScanToPrint
        '
        resources.ApplyResources(Me.bbiSettingsScanToPrint, "bbiSettingsScanToPrint")
        Me.bbiSettingsScanToPrint.Id = 84
        Me.bbiSettingsScanToPrint.LargeGlyph = My.Resources.Resources.ScanToPrint_32
        Me.bbiSettingsScanToPrint.Name = "bbiSettingsScanToPrint"
        '
        'bbiSettingsSystemInformation
        '
        resources.ApplyResources(Me.bbiSettingsSystemInformation, "bbiSettingsSystemInformation")
        Me.bbiSettingsSystemInformation.Id = 85
        Me.bbiSettingsSystemInformation.LargeGlyph = My.Resources.Resources.show_system_ino_32
        Me.bbiSettingsSystemInformation.Name = "bbiSettingsSystemInformation"
        '
        'bbiSettingsChangeDBPath
        '
        resources.ApplyResources(Me.bbiSettingsChangeDBPath, "bbiSettingsChangeDBPath")
        Me.bbiSettingsChangeDBPath.Id = 86
        Me.bbiSettingsChangeDBPath.LargeGlyph = My.Resources.Resources.change_data_location_32
        Me.bbiSettingsChangeDBPath.Name = "bbiSettingsChangeDBPath"
        '
        'bbiSettingsDBBackup
        '
        resources.ApplyResources(Me.bbiSettingsDBBackup, "bbiSettingsDBBackup")
        Me.bbiSettingsDBBackup.Id = 87
        Me.bbiSettingsDBBackup.LargeGlyph = My.Resources.Resources.backup_32
        Me.bbiSettingsDBBackup.Name = "bbiSettingsDBBackup"
        '
        'bbiSettingsDBRestore
        '
        resources.ApplyResources(Me.bbiSettingsDBRestore, "bbiSettingsDBRestore")
        Me.bbiSettingsDBRestore.Id = 88
        Me.bbiSettingsDBRestore.LargeGlyph = My.Resources.Resources.restore_32
        Me.bbiSettingsDBRestore.Name = "bbiSettingsDBRestore"
        '
        'bbiSettingsDBCompact
        '
        resources.ApplyResources(Me.bbiSettingsDBCompact, "bbiSettingsDBCompact")
        Me.bbiSettingsDBCompact.Id = 89
        Me.bbiSettingsDBCompact.LargeGlyph = My.Resources.Resources.compact_and_repair_32
        Me.bbiSettingsDBCompact.Name = "bbiSettingsDBCompact"
        '
        'bbiSettingsAccounts
        '
        resources.ApplyResources(Me.bbiSettingsAccounts, "bbiSettingsAccounts")
        Me.bbiSettingsAccounts.Id = 90
        Me.bbiSettingsAccounts.LargeGlyph = My.Resources.Resources.manage_accounts_32
        Me.bbiSettingsAccounts.Name = "bbiSettingsAccounts"
        '
        'bbiSettingsManageSecurity
        '
        resources.ApplyResources(Me.bbiSettingsManageSecurity, "bbiSettingsManageSecurity")
        Me.bbiSettingsManageSecurity.Id = 91
        Me.bbiSettingsManageSecurity.LargeGlyph = My.Resources.Resources.manage_security_32
        Me.bbiSettingsManageSecurity.Name = "bbiSettingsManageSecurity"
        '
        'bbiSettingsRegistration
        '
        resources.ApplyResources(Me.bbiSettingsRegistration, "bbiSettingsRegistration")
        Me.bbiSettingsRegistration.Id = 92
        Me.bbiSettingsRegistration.LargeGlyph = My.Resources.Resources.reinitialize_registration_32
        Me.bbiSettingsRegistration.Name = "bbiSettingsRegistration"
        '
        'bsiLoggedInUserName
        '
        resources.ApplyResources(Me.bsiLoggedInUserName, "bsiLoggedInUserName")
        Me.bsiLoggedInUserName.Id = 93
        Me.bsiLoggedInUserName.Name = "bsiLoggedInUserName"
        Me.bsiLoggedInUserName.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'beiAddressBookSearchByEdit
        '
        resources.ApplyResources(Me.beiAddressBookSearchByEdit, "beiAddressBookSearchByEdit")
        Me.beiAddressBookSearchByEdit.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.beiAddressBookSearchByEdit.Name = "beiAddressBookSearchByEdit"
        '
        'beiAddressBookSearchForEdit
        '
        resources.ApplyResources(Me.beiAddressBookSearchForEdit, "beiAddressBookSearchForEdit")
        Me.beiAddressBookSearchForEdit.Name = "beiAddressBookSearchForEdit"
        '
        'beiShipmentEntryCommodityValue
        '
        resources.ApplyResources(Me.beiShipmentEntryCommodityValue, "beiShipmentEntryCommodityValue")
        Me.beiShipmentEntryCommodityValue.Name = "beiShipmentEntryCommodityValue"
        '
        'beiShipmentEntryWeightValue
        '
        resources.ApplyResources(Me.beiShipmentEntryWeightValue, "beiShipmentEntryWeightValue")
        Me.beiShipmentEntryWeightValue.Name = "beiShipmentEntryWeightValue"
        '
        'beiShipmentEntryCopiesValue
        '
        resources.ApplyResources(Me.beiShipmentEntryCopiesValue, "beiShipmentEntryCopiesValue")
        Me.beiShipmentEntryCopiesValue.Name = "beiShipmentEntryCopiesValue"
        '
        'beiShipmentLogSearchByEdit
        '
        resources.ApplyResources(Me.beiShipmentLogSearchByEdit, "beiShipmentLogSearchByEdit")
        Me.beiShipmentLogSearchByEdit.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.beiShipmentLogSearchByEdit.Name = "beiShipmentLogSearchByEdit"
        '
        'beiShipmentLogSearchForEdit
        '
        resources.ApplyResources(Me.beiShipmentLogSearchForEdit, "beiShipmentLogSearchForEdit")
        Me.beiShipmentLogSearchForEdit.Name = "beiShipmentLogSearchForEdit"
        '
        'beiShipmentLogPeriodEdit
        '
        resources.ApplyResources(Me.beiShipmentLogPeriodEdit, "beiShipmentLogPeriodEdit")
        Me.beiShipmentLogPeriodEdit.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.beiShipmentLogPeriodEdit.Name = "beiShipmentLogPeriodEdit"
        '
        'beiShipmentLogPeriodFromDateEdit
        '
        resources.ApplyResources(Me.beiShipmentLogPeriodFromDateEdit, "beiShipmentLogPeriodFromDateEdit")
        Me.beiShipmentLogPeriodFromDateEdit.Name = "beiShipmentLogPeriodFromDateEdit"
        '
        'beiShipmentLogPeriodToDateEdit
        '
        resources.ApplyResources(Me.beiShipmentLogPeriodToDateEdit, "beiShipmentLogPeriodToDateEdit")
        Me.beiShipmentLogPeriodToDateEdit.Name = "beiShipmentLogPeriodToDateEdit"
        '
        'rpHome
        '
        Me.rpHome.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgHomeExternalLinks, Me.rpgHomeOtherServices})
        Me.rpHome.Name = "rpHome"
        resources.ApplyResources(Me.rpHome, "rpHome")
        '
        'rpgHomeExternalLinks
        '
        Me.rpgHomeExternalLinks.ItemLinks.Add(Me.bbiHomeQuickTour)
        Me.rpgHomeExternalLinks.ItemLinks.Add(Me.bbiHomeWhatsNew)
        Me.rpgHomeExternalLinks.ItemLinks.Add(Me.bbiHomeSOS)
        Me.rpgHomeExternalLinks.Name = "rpgHomeExternalLinks"
        Me.rpgHomeExternalLinks.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgHomeExternalLinks, "rpgHomeExternalLinks")
        '
        'rpgHomeOtherServices
        '
        Me.rpgHomeOtherServices.ItemLinks.Add(Me.bbiHomeCheckForUpgrades)
        Me.rpgHomeOtherServices.ItemLinks.Add(Me.bbiHomeRateCalculator)
        Me.rpgHomeOtherServices.ItemLinks.Add(Me.bbiQuotations)
        Me.rpgHomeOtherServices.ItemLinks.Add(Me.bbiHomeRefresh)
        Me.rpgHomeOtherServices.ItemLinks.Add(Me.bbiHomeChangePassword)
        Me.rpgHomeOtherServices.ItemLinks.Add(Me.bsiSkins)
        Me.rpgHomeOtherServices.ItemLinks.Add(Me.bsiLanguages)
        Me.rpgHomeOtherServices.Name = "rpgHomeOtherServices"
        Me.rpgHomeOtherServices.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgHomeOtherServices, "rpgHomeOtherServices")
        '
        'rpShipmentEntry
        '
        Me.rpShipmentEntry.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgShipmentEntryEditingTools, Me.rpgShipmentEntryImportExport, Me.rpgShipmentEntryManifesting})
        Me.rpShipmentEntry.Name = "rpShipmentEntry"
        resources.ApplyResources(Me.rpShipmentEntry, "rpShipmentEntry")
        '
        'rpgShipmentEntryEditingTools
        '
        Me.rpgShipmentEntryEditingTools.ItemLinks.Add(Me.bbiShipmentEntryNew)
        Me.rpgShipmentEntryEditingTools.ItemLinks.Add(Me.bbiShipmentEntryEdit)
        Me.rpgShipmentEntryEditingTools.ItemLinks.Add(Me.bbiShipmentEntryDelete)
        Me.rpgShipmentEntryEditingTools.ItemLinks.Add(Me.bbiShipmentEntryDuplicate)
        Me.rpgShipmentEntryEditingTools.ItemLinks.Add(Me.bbiShipmentEntryPrint)
        Me.rpgShipmentEntryEditingTools.ItemLinks.Add(Me.bbiShipmentEntryPreview)
        Me.rpgShipmentEntryEditingTools.ItemLinks.Add(Me.bbiShipmentEntryPrintInvoices)
        Me.rpgShipmentEntryEditingTools.ItemLinks.Add(Me.bbiShipmentEntryCommercialInvoice)
        Me.rpgShipmentEntryEditingTools.ItemLinks.Add(Me.bbiShipmentEntryPickup)
        Me.rpgShipmentEntryEditingTools.ItemLinks.Add(Me.bbiShipmentEntryPriceShipment)
        Me.rpgShipmentEntryEditingTools.ItemLinks.Add(Me.bbiShipmentEntryCalculateRate)
        Me.rpgShipmentEntryEditingTools.ItemLinks.Add(Me.bbiShipmentEntryScanToPrint)
        Me.rpgShipmentEntryEditingTools.ItemLinks.Add(Me.bbiShipmentEntryRefresh)
        Me.rpgShipmentEntryEditingTools.ItemLinks.Add(Me.bbiShipmentEntrySelectAll)
        Me.rpgShipmentEntryEditingTools.ItemLinks.Add(Me.bbiShipmentEntryShowColumnChooser)
        Me.rpgShipmentEntryEditingTools.Name = "rpgShipmentEntryEditingTools"
        Me.rpgShipmentEntryEditingTools.ShowCaptionButton = True
        resources.ApplyResources(Me.rpgShipmentEntryEditingTools, "rpgShipmentEntryEditingTools")
        '
        'rpgShipmentEntryImportExport
        '
        Me.rpgShipmentEntryImportExport.ItemLinks.Add(Me.bbiShipmentEntryImportData)
        Me.rpgShipmentEntryImportExport.ItemLinks.Add(Me.bbiShipmentEntryExportData)
        Me.rpgShipmentEntryImportExport.Name = "rpgShipmentEntryImportExport"
        Me.rpgShipmentEntryImportExport.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgShipmentEntryImportExport, "rpgShipmentEntryImportExport")
        '
        'rpgShipmentEntryManifesting
        '
        Me.rpgShipmentEntryManifesting.ItemLinks.Add(Me.bbiShipmentEntryManifest)
        Me.rpgShipmentEntryManifesting.ItemLinks.Add(Me.bbiShipmentEntryManifestToFile)
        Me.rpgShipmentEntryManifesting.Name = "rpgShipmentEntryManifesting"
        Me.rpgShipmentEntryManifesting.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgShipmentEntryManifesting, "rpgShipmentEntryManifesting")
        '
        'rpShipmentLog
        '
        Me.rpShipmentLog.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgShipmentLogShipments, Me.rpgShipmentLogExport, Me.rpgShipmentLogSearch})
        Me.rpShipmentLog.Name = "rpShipmentLog"
        resources.ApplyResources(Me.rpShipmentLog, "rpShipmentLog")
        '
        'rpgShipmentLogShipments
        '
        Me.rpgShipmentLogShipments.ItemLinks.Add(Me.bbiShipmentLogViews)
        Me.rpgShipmentLogShipments.ItemLinks.Add(Me.bbiShipmentLogTrack)
        Me.rpgShipmentLogShipments.ItemLinks.Add(Me.bbiShipmentLogPreviewWaybill)
        Me.rpgShipmentLogShipments.ItemLinks.Add(Me.bbiShipmentLogPreviewManifest)
        Me.rpgShipmentLogShipments.ItemLinks.Add(Me.bbiShipmentLogCommercialInvoice)
        Me.rpgShipmentLogShipments.ItemLinks.Add(Me.bbiShipmentLogRefreshView)
        Me.rpgShipmentLogShipments.ItemLinks.Add(Me.bbiShipmentLogClearManifest)
        Me.rpgShipmentLogShipments.ItemLinks.Add(Me.bbiShipmentLogShowColumnChooser)
        Me.rpgShipmentLogShipments.Name = "rpgShipmentLogShipments"
        Me.rpgShipmentLogShipments.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgShipmentLogShipments, "rpgShipmentLogShipments")
        '
        'rpgShipmentLogExport
        '
        Me.rpgShipmentLogExport.ItemLinks.Add(Me.bbiShipmentLogPrintList)
        Me.rpgShipmentLogExport.ItemLinks.Add(Me.bbiShipmentLogExport)
        Me.rpgShipmentLogExport.Name = "rpgShipmentLogExport"
        Me.rpgShipmentLogExport.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgShipmentLogExport, "rpgShipmentLogExport")
        '
        'rpgShipmentLogSearch
        '
        Me.rpgShipmentLogSearch.ItemLinks.Add(Me.beiShipmentLogSearchBy)
        Me.rpgShipmentLogSearch.ItemLinks.Add(Me.beiShipmentLogSearchFor)
        Me.rpgShipmentLogSearch.ItemLinks.Add(Me.beiShipmentLogPeriod)
        Me.rpgShipmentLogSearch.ItemLinks.Add(Me.beiShipmentLogPeriodFromDate)
        Me.rpgShipmentLogSearch.ItemLinks.Add(Me.beiShipmentLogPeriodToDate)
        Me.rpgShipmentLogSearch.ItemLinks.Add(Me.bbiShipmentLogSearch)
        Me.rpgShipmentLogSearch.ItemLinks.Add(Me.bbiShipmentLogClearSearch)
        Me.rpgShipmentLogSearch.Name = "rpgShipmentLogSearch"
        Me.rpgShipmentLogSearch.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgShipmentLogSearch, "rpgShipmentLogSearch")
        '
        'rpAddressBook
        '
        Me.rpAddressBook.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAddressBookEditingTools, Me.rpgAddressBookImportExport, Me.rpgAddressBookSearch})
        Me.rpAddressBook.Name = "rpAddressBook"
        resources.ApplyResources(Me.rpAddressBook, "rpAddressBook")
        '
        'rpgAddressBookEditingTools
        '
        Me.rpgAddressBookEditingTools.ItemLinks.Add(Me.bbiAddressBookNew)
        Me.rpgAddressBookEditingTools.ItemLinks.Add(Me.bbiAddressBookEdit)
        Me.rpgAddressBookEditingTools.ItemLinks.Add(Me.bbiAddressBookDelete)
        Me.rpgAddressBookEditingTools.ItemLinks.Add(Me.bbiAddressBookShipToSelected)
        Me.rpgAddressBookEditingTools.ItemLinks.Add(Me.bbiAddressBookRefreshView)
        Me.rpgAddressBookEditingTools.ItemLinks.Add(Me.bbiAddressBookShowColumnChooser)
        Me.rpgAddressBookEditingTools.Name = "rpgAddressBookEditingTools"
        Me.rpgAddressBookEditingTools.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgAddressBookEditingTools, "rpgAddressBookEditingTools")
        '
        'rpgAddressBookImportExport
        '
        Me.rpgAddressBookImportExport.ItemLinks.Add(Me.bbiAddressBookImport)
        Me.rpgAddressBookImportExport.ItemLinks.Add(Me.bbiAddressBookExport)
        Me.rpgAddressBookImportExport.ItemLinks.Add(Me.bbiAddressBookBackup)
        Me.rpgAddressBookImportExport.ItemLinks.Add(Me.bbiAddressBookRestore)
        Me.rpgAddressBookImportExport.Name = "rpgAddressBookImportExport"
        Me.rpgAddressBookImportExport.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgAddressBookImportExport, "rpgAddressBookImportExport")
        '
        'rpgAddressBookSearch
        '
        Me.rpgAddressBookSearch.ItemLinks.Add(Me.beiAddressBookSearchBy)
        Me.rpgAddressBookSearch.ItemLinks.Add(Me.beiAddressBookSearchFor)
        Me.rpgAddressBookSearch.ItemLinks.Add(Me.bbiAddressBookSearch)
        Me.rpgAddressBookSearch.ItemLinks.Add(Me.bbiAddressBookClearSearch)
        Me.rpgAddressBookSearch.Name = "rpgAddressBookSearch"
        Me.rpgAddressBookSearch.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgAddressBookSearch, "rpgAddressBookSearch")
        '
        'rpTracking
        '
        Me.rpTracking.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgTracking, Me.rpgTrackingRecords})
        Me.rpTracking.Name = "rpTracking"
        resources.ApplyResources(Me.rpTracking, "rpTracking")
        '
        'rpgTracking
        '
        Me.rpgTracking.ItemLinks.Add(Me.bbiTrackingStart)
        Me.rpgTracking.ItemLinks.Add(Me.bbiTrackingRemoveEntry)
        Me.rpgTracking.Name = "rpgTracking"
        Me.rpgTracking.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgTracking, "rpgTracking")
        '
        'rpgTrackingRecords
        '
        Me.rpgTrackingRecords.ItemLinks.Add(Me.bbiTrackingExport)
        Me.rpgTrackingRecords.Name = "rpgTrackingRecords"
        Me.rpgTrackingRecords.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgTrackingRecords, "rpgTrackingRecords")
        '
        'rpPickups
        '
        Me.rpPickups.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgPickups, Me.rpgPickupRecords})
        Me.rpPickups.Name = "rpPickups"
        resources.ApplyResources(Me.rpPickups, "rpPickups")
        '
        'rpgPickups
        '
        Me.rpgPickups.ItemLinks.Add(Me.bbiPickupsCreate)
        Me.rpgPickups.ItemLinks.Add(Me.bbiPickupsCancel)
        Me.rpgPickups.Name = "rpgPickups"
        Me.rpgPickups.ShowCaptionButton = True
        resources.ApplyResources(Me.rpgPickups, "rpgPickups")
        '
        'rpgPickupRecords
        '
        Me.rpgPickupRecords.ItemLinks.Add(Me.bbiPickupsRecordsExport)
        Me.rpgPickupRecords.ItemLinks.Add(Me.bbiPickupsCurrentViewRefresh)
        Me.rpgPickupRecords.ItemLinks.Add(Me.bbiPickupsShowColumnChooser)
        Me.rpgPickupRecords.Name = "rpgPickupRecords"
        Me.rpgPickupRecords.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgPickupRecords, "rpgPickupRecords")
        '
        'rpSettings
        '
        Me.rpSettings.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgSettings, Me.rpgSettingsDatabase, Me.rpgAccountsSecurity})
        Me.rpSettings.Name = "rpSettings"
        resources.ApplyResources(Me.rpSettings, "rpSettings")
        '
        'rpgSettings
        '
        Me.rpgSettings.ItemLinks.Add(Me.bbiSettingsApplicationSettings)
        Me.rpgSettings.ItemLinks.Add(Me.bbiSettingsShipmentDefaults)
        Me.rpgSettings.ItemLinks.Add(Me.bbiSettingsPickupDefaults)
        Me.rpgSettings.ItemLinks.Add(Me.bbiSettingsCommoditiesShipperRefrences)
        Me.rpgSettings.ItemLinks.Add(Me.bbiSettingsConnections)
        Me.rpgSettings.ItemLinks.Add(Me.bbiSettingsRefreshStock)
        Me.rpgSettings.ItemLinks.Add(Me.bbiViewStockRanges)
        Me.rpgSettings.ItemLinks.Add(Me.bbiSettingsScanToPrint)
        Me.rpgSettings.ItemLinks.Add(Me.bbiSettingsSystemInformation)
        Me.rpgSettings.Name = "rpgSettings"
        Me.rpgSettings.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgSettings, "rpgSettings")
        '
        'rpgSettingsDatabase
        '
        Me.rpgSettingsDatabase.ItemLinks.Add(Me.bbiSettingsChangeDBPath)
        Me.rpgSettingsDatabase.ItemLinks.Add(Me.bbiSettingsDBBackup)
        Me.rpgSettingsDatabase.ItemLinks.Add(Me.bbiSettingsDBRestore)
        Me.rpgSettingsDatabase.ItemLinks.Add(Me.bbiSettingsDBCompact)
        Me.rpgSettingsDatabase.Name = "rpgSettingsDatabase"
        Me.rpgSettingsDatabase.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgSettingsDatabase, "rpgSettingsDatabase")
        '
        'rpgAccountsSecurity
        '
        Me.rpgAccountsSecurity.ItemLinks.Add(Me.bbiSettingsAccounts)
        Me.rpgAccountsSecurity.ItemLinks.Add(Me.bbiSettingsManageSecurity)
        Me.rpgAccountsSecurity.ItemLinks.Add(Me.bbiSettingsRegistration)
        Me.rpgAccountsSecurity.Name = "rpgAccountsSecurity"
        Me.rpgAccountsSecurity.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgAccountsSecurity, "rpgAccountsSecurity")
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.ItemLinks.Add(Me.bsiLoggedInUserName)
        resources.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcMain
        '
        'ClientPanel
        '
        Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ClientPanel.Controls.Add(Me.tcMain)
        resources.ApplyResources(Me.ClientPanel, "ClientPanel")
        Me.ClientPanel.Name = "ClientPanel"
        '
        'tcMain
        '
        Me.tcMain.Controls.Add(Me.tpHome)
        Me.tcMain.Controls.Add(Me.tpShipmentEntry)
        Me.tcMain.Controls.Add(Me.tpShipmentLog)
        Me.tcMain.Controls.Add(Me.tpAddressBook)
        Me.tcMain.Controls.Add(Me.tbTracking)
        Me.tcMain.Controls.Add(Me.tpPickups)
        resources.ApplyResources(Me.tcMain, "tcMain")
        Me.tcMain.Name = "tcMain"
        Me.tcMain.SelectedIndex = 0
        '
        'tpHome
        '
        Me.tpHome.Controls.Add(Me.pnlHome)
        resources.ApplyResources(Me.tpHome, "tpHome")
        Me.tpHome.Name = "tpHome"
        Me.tpHome.UseVisualStyleBackColor = True
        '
        'pnlHome
        '
        Me.pnlHome.Controls.Add(Me.gcHomeQuickLinks)
        Me.pnlHome.Controls.Add(Me.gcHomeShipmentsTracking)
        Me.pnlHome.Controls.Add(Me.gcHomeNews)
        Me.pnlHome.Controls.Add(Me.gcHomeStayConnected)
        Me.pnlHome.Controls.Add(Me.gcHomeAccountInformation)
        Me.pnlHome.Controls.Add(Me.gcHomeSystemStatus)
        resources.ApplyResources(Me.pnlHome, "pnlHome")
        Me.pnlHome.Name = "pnlHome"
        '
        'gcHomeQuickLinks
        '
        Me.gcHomeQuickLinks.Controls.Add(Me.tlpHomeQuickLinks)
        resources.ApplyResources(Me.gcHomeQuickLinks, "gcHomeQuickLinks")
        Me.gcHomeQuickLinks.Name = "gcHomeQuickLinks"
        '
        'tlpHomeQuickLinks
        '
        Me.tlpHomeQuickLinks.Controls.Add(Me.pbNewShipment, 0, 0)
        Me.tlpHomeQuickLinks.Controls.Add(Me.lnkQuickLinksNewShipment, 1, 0)
        Me.tlpHomeQuickLinks.Controls.Add(Me.pbImportShipments, 0, 1)
        Me.tlpHomeQuickLinks.Controls.Add(Me.lnkQuickLinksImportShipments, 1, 1)
        Me.tlpHomeQuickLinks.Controls.Add(Me.pbNewPickup, 0, 2)
        Me.tlpHomeQuickLinks.Controls.Add(Me.lnkQuickLinksNewPickup, 1, 2)
        Me.tlpHomeQuickLinks.Controls.Add(Me.pbManifest, 0, 3)
        Me.tlpHomeQuickLinks.Controls.Add(Me.lnkQuickLinksIssueEndOfDayManifest, 1, 3)
        Me.tlpHomeQuickLinks.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpHomeQuickLinks.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpHomeQuickLinks.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpHomeQuickLinks.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpHomeQuickLinks.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpHomeQuickLinks.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        resources.ApplyResources(Me.tlpHomeQuickLinks, "tlpHomeQuickLinks")
        Me.tlpHomeQuickLinks.Name = "tlpHomeQuickLinks"
        '
        'pbNewShipment
        '
        resources.ApplyResources(Me.pbNewShipment, "pbNewShipment")
        Me.pbNewShipment.Image = My.Resources.Resources.new_shipment_32
        Me.pbNewShipment.Name = "pbNewShipment"
        Me.pbNewShipment.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbNewShipment.TabStop = False
        '
        'lnkQuickLinksNewShipment
        '
        resources.ApplyResources(Me.lnkQuickLinksNewShipment, "lnkQuickLinksNewShipment")
        Me.lnkQuickLinksNewShipment.Name = "lnkQuickLinksNewShipment"
        Me.lnkQuickLinksNewShipment.TabStop = True
        '
        'pbImportShipments
        '
        resources.ApplyResources(Me.pbImportShipments, "pbImportShipments")
        Me.pbImportShipments.Image = My.Resources.Resources.import_data_32
        Me.pbImportShipments.Name = "pbImportShipments"
        Me.pbImportShipments.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbImportShipments.TabStop = False
        '
        'lnkQuickLinksImportShipments
        '
        resources.ApplyResources(Me.lnkQuickLinksImportShipments, "lnkQuickLinksImportShipments")
        Me.lnkQuickLinksImportShipments.Name = "lnkQuickLinksImportShipments"
        Me.lnkQuickLinksImportShipments.TabStop = True
        '
        'pbNewPickup
        '
        resources.ApplyResources(Me.pbNewPickup, "pbNewPickup")
        Me.pbNewPickup.Image = My.Resources.Resources.schedule_pickup_32
        Me.pbNewPickup.Name = "pbNewPickup"
        Me.pbNewPickup.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbNewPickup.TabStop = False
        '
        'lnkQuickLinksNewPickup
        '
        resources.ApplyResources(Me.lnkQuickLinksNewPickup, "lnkQuickLinksNewPickup")
        Me.lnkQuickLinksNewPickup.Name = "lnkQuickLinksNewPickup"
        Me.lnkQuickLinksNewPickup.TabStop = True
        '
        'pbManifest
        '
        resources.ApplyResources(Me.pbManifest, "pbManifest")
        Me.pbManifest.Image = My.Resources.Resources.finalize_shipments_32
        Me.pbManifest.Name = "pbManifest"
        Me.pbManifest.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbManifest.TabStop = False
        '
        'lnkQuickLinksIssueEndOfDayManifest
        '
        resources.ApplyResources(Me.lnkQuickLinksIssueEndOfDayManifest, "lnkQuickLinksIssueEndOfDayManifest")
        Me.lnkQuickLinksIssueEndOfDayManifest.Name = "lnkQuickLinksIssueEndOfDayManifest"
        Me.lnkQuickLinksIssueEndOfDayManifest.TabStop = True
        '
        'gcHomeShipmentsTracking
        '
        Me.gcHomeShipmentsTracking.Controls.Add(Me.tlpShipmentTrackingHome)
        resources.ApplyResources(Me.gcHomeShipmentsTracking, "gcHomeShipmentsTracking")
        Me.gcHomeShipmentsTracking.Name = "gcHomeShipmentsTracking"
        '
        'tlpShipmentTrackingHome
        '
        Me.tlpShipmentTrackingHome.Controls.Add(Me.txtShipmentsNumbers, 0, 0)
        Me.tlpShipmentTrackingHome.Controls.Add(Me.btnTrackShipments, 0, 1)
        Me.tlpShipmentTrackingHome.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpShipmentTrackingHome.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpShipmentTrackingHome.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        resources.ApplyResources(Me.tlpShipmentTrackingHome, "tlpShipmentTrackingHome")
        Me.tlpShipmentTrackingHome.Name = "tlpShipmentTrackingHome"
        '
        'txtShipmentsNumbers
        '
        resources.ApplyResources(Me.txtShipmentsNumbers, "txtShipmentsNumbers")
        Me.txtShipmentsNumbers.Name = "txtShipmentsNumbers"
        Me.txtShipmentsNumbers.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'btnTrackShipments
        '
        resources.ApplyResources(Me.btnTrackShipments, "btnTrackShipments")
        Me.btnTrackShipments.Name = "btnTrackShipments"
        '
        'gcHomeNews
        '
        Me.gcHomeNews.Controls.Add(Me.tlpHomeNews)
        resources.ApplyResources(Me.gcHomeNews, "gcHomeNews")
        Me.gcHomeNews.Name = "gcHomeNews"
        '
        'tlpHomeNews
        '
        Me.tlpHomeNews.Controls.Add(Me.picNews1, 0, 0)
        Me.tlpHomeNews.Controls.Add(Me.lnkNews1, 1, 0)
        Me.tlpHomeNews.Controls.Add(Me.picNews2, 0, 1)
        Me.tlpHomeNews.Controls.Add(Me.lnkNews2, 1, 1)
        Me.tlpHomeNews.Controls.Add(Me.picNews3, 0, 2)
        Me.tlpHomeNews.Controls.Add(Me.lnkNews3, 1, 2)
        Me.tlpHomeNews.Controls.Add(Me.picNews4, 0, 3)
        Me.tlpHomeNews.Controls.Add(Me.lnkNews4, 1, 3)
        Me.tlpHomeNews.Controls.Add(Me.picNews5, 0, 4)
        Me.tlpHomeNews.Controls.Add(Me.lnkNews5, 1, 4)
        Me.tlpHomeNews.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpHomeNews.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpHomeNews.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpHomeNews.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpHomeNews.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpHomeNews.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpHomeNews.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        resources.ApplyResources(Me.tlpHomeNews, "tlpHomeNews")
        Me.tlpHomeNews.Name = "tlpHomeNews"
        '
        'picNews1
        '
        resources.ApplyResources(Me.picNews1, "picNews1")
        Me.picNews1.Image = My.Resources.Resources.bullet
        Me.picNews1.Name = "picNews1"
        Me.picNews1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picNews1.TabStop = False
        '
        'lnkNews1
        '
        resources.ApplyResources(Me.lnkNews1, "lnkNews1")
        Me.lnkNews1.Name = "lnkNews1"
        Me.lnkNews1.TabStop = True
        '
        'picNews2
        '
        resources.ApplyResources(Me.picNews2, "picNews2")
        Me.picNews2.Image = My.Resources.Resources.bullet
        Me.picNews2.Name = "picNews2"
        Me.picNews2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picNews2.TabStop = False
        '
        'lnkNews2
        '
        resources.ApplyResources(Me.lnkNews2, "lnkNews2")
        Me.lnkNews2.Name = "lnkNews2"
        Me.lnkNews2.TabStop = True
        '
        'picNews3
        '
        resources.ApplyResources(Me.picNews3, "picNews3")
        Me.picNews3.Image = My.Resources.Resources.bullet
        Me.picNews3.Name = "picNews3"
        Me.picNews3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picNews3.TabStop = False
        '
        'lnkNews3
        '
        resources.ApplyResources(Me.lnkNews3, "lnkNews3")
        Me.lnkNews3.Name = "lnkNews3"
        Me.lnkNews3.TabStop = True
        '
        'picNews4
        '
        resources.ApplyResources(Me.picNews4, "picNews4")
        Me.picNews4.Image = My.Resources.Resources.bullet
        Me.picNews4.Name = "picNews4"
        Me.picNews4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picNews4.TabStop = False
        '
        'lnkNews4
        '
        resources.ApplyResources(Me.lnkNews4, "lnkNews4")
        Me.lnkNews4.Name = "lnkNews4"
        Me.lnkNews4.TabStop = True
        '
        'picNews5
        '
        resources.ApplyResources(Me.picNews5, "picNews5")
        Me.picNews5.Image = My.Resources.Resources.bullet
        Me.picNews5.Name = "picNews5"
        Me.picNews5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picNews5.TabStop = False
        '
        'lnkNews5
        '
        resources.ApplyResources(Me.lnkNews5, "lnkNews5")
        Me.lnkNews5.Name = "lnkNews5"
        Me.lnkNews5.TabStop = True
        '
        'gcHomeStayConnected
        '
        Me.gcHomeStayConnected.Controls.Add(Me.tlpHomeStayConnected)
        resources.ApplyResources(Me.gcHomeStayConnected, "gcHomeStayConnected")
        Me.gcHomeStayConnected.Name = "gcHomeStayConnected"
        '
        'tlpHomeStayConnected
        '
        Me.tlpHomeStayConnected.Controls.Add(Me.pbRSS, 0, 0)
        Me.tlpHomeStayConnected.Controls.Add(Me.lnkStayConnectedRSS, 1, 0)
        Me.tlpHomeStayConnected.Controls.Add(Me.pbFacebook, 0, 1)
        Me.tlpHomeStayConnected.Controls.Add(Me.lnkStayConnectedFacebook, 1, 1)
        Me.tlpHomeStayConnected.Controls.Add(Me.pbTwitter, 0, 2)
        Me.tlpHomeStayConnected.Controls.Add(Me.lnkStayConnectedTwitter, 1, 2)
        Me.tlpHomeStayConnected.Controls.Add(Me.pbQuadetro, 0, 3)
        Me.tlpHomeStayConnected.Controls.Add(Me.lnkStayConnectedQuadetro, 1, 3)
        Me.tlpHomeStayConnected.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpHomeStayConnected.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpHomeStayConnected.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpHomeStayConnected.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpHomeStayConnected.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpHomeStayConnected.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        resources.ApplyResources(Me.tlpHomeStayConnected, "tlpHomeStayConnected")
        Me.tlpHomeStayConnected.Name = "tlpHomeStayConnected"
        '
        'pbRSS
        '
        resources.ApplyResources(Me.pbRSS, "pbRSS")
        Me.pbRSS.Image = My.Resources.Resources.rss
        Me.pbRSS.Name = "pbRSS"
        Me.pbRSS.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbRSS.TabStop = False
        '
        'lnkStayConnectedRSS
        '
        resources.ApplyResources(Me.lnkStayConnectedRSS, "lnkStayConnectedRSS")
        Me.lnkStayConnectedRSS.Name = "lnkStayConnectedRSS"
        Me.lnkStayConnectedRSS.TabStop = True
        '
        'pbFacebook
        '
        resources.ApplyResources(Me.pbFacebook, "pbFacebook")
        Me.pbFacebook.Image = My.Resources.Resources.facebook
        Me.pbFacebook.Name = "pbFacebook"
        Me.pbFacebook.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbFacebook.TabStop = False
        '
        'lnkStayConnectedFacebook
        '
        resources.ApplyResources(Me.lnkStayConnectedFacebook, "lnkStayConnectedFacebook")
        Me.lnkStayConnectedFacebook.Name = "lnkStayConnectedFacebook"
        Me.lnkStayConnectedFacebook.TabStop = True
        '
        'pbTwitter
        '
        resources.ApplyResources(Me.pbTwitter, "pbTwitter")
        Me.pbTwitter.Image = My.Resources.Resources.twitter
        Me.pbTwitter.Name = "pbTwitter"
        Me.pbTwitter.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbTwitter.TabStop = False
        '
        'lnkStayConnectedTwitter
        '
        resources.ApplyResources(Me.lnkStayConnectedTwitter, "lnkStayConnectedTwitter")
        Me.lnkStayConnectedTwitter.Name = "lnkStayConnectedTwitter"
        Me.lnkStayConnectedTwitter.TabStop = True
        '
        'pbQuadetro
        '
        resources.ApplyResources(Me.pbQuadetro, "pbQuadetro")
        Me.pbQuadetro.Image = My.Resources.Resources.application_icon_flat
        Me.pbQuadetro.Name = "pbQuadetro"
        Me.pbQuadetro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbQuadetro.TabStop = False
        '
        'lnkStayConnectedQuadetro
        '
        resources.ApplyResources(Me.lnkStayConnectedQuadetro, "lnkStayConnectedQuadetro")
        Me.lnkStayConnectedQuadetro.Name = "lnkStayConnectedQuadetro"
        Me.lnkStayConnectedQuadetro.TabStop = True
        '
        'gcHomeAccountInformation
        '
        Me.gcHomeAccountInformation.Controls.Add(Me.tlpHomeAccountInformation)
        resources.ApplyResources(Me.gcHomeAccountInformation, "gcHomeAccountInformation")
        Me.gcHomeAccountInformation.Name = "gcHomeAccountInformation"
        '
        'tlpHomeAccountInformation
        '
        Me.tlpHomeAccountInformation.Controls.Add(Me.lblReferenceInformationAccountInfo, 0, 0)
        Me.tlpHomeAccountInformation.Controls.Add(Me.lblReferenceInformationAccountInfoValue, 1, 0)
        Me.tlpHomeAccountInformation.Controls.Add(Me.lblReferenceInformationOfficeInfo, 0, 1)
        Me.tlpHomeAccountInformation.Controls.Add(Me.lblReferenceInformationOfficeInfoValue, 1, 1)
        Me.tlpHomeAccountInformation.Controls.Add(Me.lblReferenceInformationSupportInfo, 0, 2)
        Me.tlpHomeAccountInformation.Controls.Add(Me.lblReferenceInformationSupportInfoValue, 1, 2)
        Me.tlpHomeAccountInformation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpHomeAccountInformation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpHomeAccountInformation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.tlpHomeAccountInformation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.tlpHomeAccountInformation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        resources.ApplyResources(Me.tlpHomeAccountInformation, "tlpHomeAccountInformation")
        Me.tlpHomeAccountInformation.Name = "tlpHomeAccountInformation"
        '
        'lblReferenceInformationAccountInfo
        '
        resources.ApplyResources(Me.lblReferenceInformationAccountInfo, "lblReferenceInformationAccountInfo")
        Me.lblReferenceInformationAccountInfo.Name = "lblReferenceInformationAccountInfo"
        '
        'lblReferenceInformationAccountInfoValue
        '
        resources.ApplyResources(Me.lblReferenceInformationAccountInfoValue, "lblReferenceInformationAccountInfoValue")
        Me.lblReferenceInformationAccountInfoValue.Name = "lblReferenceInformationAccountInfoValue"
        '
        'lblReferenceInformationOfficeInfo
        '
        resources.ApplyResources(Me.lblReferenceInformationOfficeInfo, "lblReferenceInformationOfficeInfo")
        Me.lblReferenceInformationOfficeInfo.Name = "lblReferenceInformationOfficeInfo"
        '
        'lblReferenceInformationOfficeInfoValue
        '
        resources.ApplyResources(Me.lblReferenceInformationOfficeInfoValue, "lblReferenceInformationOfficeInfoValue")
        Me.lblReferenceInformationOfficeInfoValue.Name = "lblReferenceInformationOfficeInfoValue"
        '
        'lblReferenceInformationSupportInfo
        '
        resources.ApplyResources(Me.lblReferenceInformationSupportInfo, "lblReferenceInformationSupportInfo")
        Me.lblReferenceInformationSupportInfo.Name = "lblReferenceInformationSupportInfo"
        '
        'lblReferenceInformationSupportInfoValue
        '
        resources.ApplyResources(Me.lblReferenceInformationSupportInfoValue, "lblReferenceInformationSupportInfoValue")
        Me.lblReferenceInformationSupportInfoValue.Name = "lblReferenceInformationSupportInfoValue"
        '
        'gcHomeSystemStatus
        '
        Me.gcHomeSystemStatus.Controls.Add(Me.tlpHomeSystemStatus)
        resources.ApplyResources(Me.gcHomeSystemStatus, "gcHomeSystemStatus")
        Me.gcHomeSystemStatus.Name = "gcHomeSystemStatus"
        '
        'tlpHomeSystemStatus
        '
        Me.tlpHomeSystemStatus.Controls.Add(Me.lblSysStatusPendingShipments, 0, 0)
        Me.tlpHomeSystemStatus.Controls.Add(Me.lblSysStatusPendingShipmentsValue, 1, 0)
        Me.tlpHomeSystemStatus.Controls.Add(Me.lblSysStatusTodaysManifested, 0, 1)
        Me.tlpHomeSystemStatus.Controls.Add(Me.lblSysStatusTodaysManifestedValue, 1, 1)
        Me.tlpHomeSystemStatus.Controls.Add(Me.lblSysStatusYesterdaysManifested, 0, 2)
        Me.tlpHomeSystemStatus.Controls.Add(Me.lblSysStatusYesterdaysManifestedValue, 1, 2)
        Me.tlpHomeSystemStatus.Controls.Add(Me.lblSysStatusInternationalStockLevel, 0, 3)
        Me.tlpHomeSystemStatus.Controls.Add(Me.lblSysStatusInternationalStockLevelValue, 1, 3)
        Me.tlpHomeSystemStatus.Controls.Add(Me.lblSysStatusDomesticStockLevel, 0, 4)
        Me.tlpHomeSystemStatus.Controls.Add(Me.lblSysStatusDomesticStockLevelValue, 1, 4)
        Me.tlpHomeSystemStatus.Controls.Add(Me.lblSysStatusLastCheckForUpgrades, 0, 5)
        Me.tlpHomeSystemStatus.Controls.Add(Me.lblSysStatusLastCheckForUpgradesValue, 1, 5)
        Me.tlpHomeSystemStatus.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpHomeSystemStatus.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpHomeSystemStatus.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.67!))
        Me.tlpHomeSystemStatus.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.67!))
        Me.tlpHomeSystemStatus.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.67!))
        Me.tlpHomeSystemStatus.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.67!))
        Me.tlpHomeSystemStatus.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.67!))
        Me.tlpHomeSystemStatus.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.67!))
        resources.ApplyResources(Me.tlpHomeSystemStatus, "tlpHomeSystemStatus")
        Me.tlpHomeSystemStatus.Name = "tlpHomeSystemStatus"
        '
        'lblSysStatusPendingShipments
        '
        resources.ApplyResources(Me.lblSysStatusPendingShipments, "lblSysStatusPendingShipments")
        Me.lblSysStatusPendingShipments.Name = "lblSysStatusPendingShipments"
        '
        'lblSysStatusPendingShipmentsValue
        '
        resources.ApplyResources(Me.lblSysStatusPendingShipmentsValue, "lblSysStatusPendingShipmentsValue")
        Me.lblSysStatusPendingShipmentsValue.Name = "lblSysStatusPendingShipmentsValue"
        '
        'lblSysStatusTodaysManifested
        '
        resources.ApplyResources(Me.lblSysStatusTodaysManifested, "lblSysStatusTodaysManifested")
        Me.lblSysStatusTodaysManifested.Name = "lblSysStatusTodaysManifested"
        '
        'lblSysStatusTodaysManifestedValue
        '
        resources.ApplyResources(Me.lblSysStatusTodaysManifestedValue, "lblSysStatusTodaysManifestedValue")
        Me.lblSysStatusTodaysManifestedValue.Name = "lblSysStatusTodaysManifestedValue"
        '
        'lblSysStatusYesterdaysManifested
        '
        resources.ApplyResources(Me.lblSysStatusYesterdaysManifested, "lblSysStatusYesterdaysManifested")
        Me.lblSysStatusYesterdaysManifested.Name = "lblSysStatusYesterdaysManifested"
        '
        'lblSysStatusYesterdaysManifestedValue
        '
        resources.ApplyResources(Me.lblSysStatusYesterdaysManifestedValue, "lblSysStatusYesterdaysManifestedValue")
        Me.lblSysStatusYesterdaysManifestedValue.Name = "lblSysStatusYesterdaysManifestedValue"
        '
        'lblSysStatusInternationalStockLevel
        '
        resources.ApplyResources(Me.lblSysStatusInternationalStockLevel, "lblSysStatusInternationalStockLevel")
        Me.lblSysStatusInternationalStockLevel.Name = "lblSysStatusInternationalStockLevel"
        '
        'lblSysStatusInternationalStockLevelValue
        '
        resources.ApplyResources(Me.lblSysStatusInternationalStockLevelValue, "lblSysStatusInternationalStockLevelValue")
        Me.lblSysStatusInternationalStockLevelValue.Name = "lblSysStatusInternationalStockLevelValue"
        '
        'lblSysStatusDomesticStockLevel
        '
        resources.ApplyResources(Me.lblSysStatusDomesticStockLevel, "lblSysStatusDomesticStockLevel")
        Me.lblSysStatusDomesticStockLevel.Name = "lblSysStatusDomesticStockLevel"
        '
        'lblSysStatusDomesticStockLevelValue
        '
        resources.ApplyResources(Me.lblSysStatusDomesticStockLevelValue, "lblSysStatusDomesticStockLevelValue")
        Me.lblSysStatusDomesticStockLevelValue.Name = "lblSysStatusDomesticStockLevelValue"
        '
        'lblSysStatusLastCheckForUpgrades
        '
        resources.ApplyResources(Me.lblSysStatusLastCheckForUpgrades, "lblSysStatusLastCheckForUpgrades")
        Me.lblSysStatusLastCheckForUpgrades.Name = "lblSysStatusLastCheckForUpgrades"
        '
        'lblSysStatusLastCheckForUpgradesValue
        '
        resources.ApplyResources(Me.lblSysStatusLastCheckForUpgradesValue, "lblSysStatusLastCheckForUpgradesValue")
        Me.lblSysStatusLastCheckForUpgradesValue.Name = "lblSysStatusLastCheckForUpgradesValue"
        '
        'tpShipmentEntry
        '
        Me.tpShipmentEntry.Controls.Add(Me.pnlShipmentEntry)
        resources.ApplyResources(Me.tpShipmentEntry, "tpShipmentEntry")
        Me.tpShipmentEntry.Name = "tpShipmentEntry"
        Me.tpShipmentEntry.UseVisualStyleBackColor = True
        '
        'pnlShipmentEntry
        '
        Me.pnlShipmentEntry.Controls.Add(Me.TableLayoutPanel8)
        Me.pnlShipmentEntry.Controls.Add(Me.NavBarControl2)
        resources.ApplyResources(Me.pnlShipmentEntry, "pnlShipmentEntry")
        Me.pnlShipmentEntry.Name = "pnlShipmentEntry"
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.grdShipmentEntry, 0, 0)
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        resources.ApplyResources(Me.TableLayoutPanel8, "TableLayoutPanel8")
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        '
        'NavBarControl2
        '
        resources.ApplyResources(Me.NavBarControl2, "NavBarControl2")
        Me.NavBarControl2.Name = "NavBarControl2"
        Me.NavBarControl2.Visible = False
        '
        'grdShipmentEntry
        '
        resources.ApplyResources(Me.grdShipmentEntry, "grdShipmentEntry")
        Me.grdShipmentEntry.MainView = Me.grdvShipmentEntry
        Me.grdShipmentEntry.Name = "grdShipmentEntry"
        Me.grdShipmentEntry.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemPictureEdit1, Me.RepositoryItemImageEdit2})
        Me.grdShipmentEntry.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvShipmentEntry})
        '
        'grdvShipmentEntry
        '
        Me.grdvShipmentEntry.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colWaybillStatus, Me.colWaybill_No, Me.colWaybill_Ref, Me.colOriginCode, Me.colDestCode, Me.colShpr_Acct_No, Me.colRcpt_Name, Me.colRcpt_Co_Name, Me.colRcptAddress, Me.colRcpt_City, Me.colRcptState, Me.colRcptZip, Me.colRcpt_Country, Me.colRcptPhone, Me.colProductGroup, Me.colProduct, Me.colAddServices, Me.colNoOfPcs, Me.colWeight, Me.colWgtUnit, Me.colDescription_Of_Goods, Me.colCustoms_Value, Me.colCustomsCurrency, Me.colTotalPrice, Me.colPrinted, Me.colValidation_Error, Me.colDate, Me.colSentby_Login, Me.colBatchName, Me.colShprCompany, Me.colShprName, Me.colShprRef, Me.colRcptRef, Me.colRcpt_Acct_No, Me.colRcptAddress2, Me.colRcptAddress3, Me.colRcptPhone2, Me.colRcptFax, Me.colRcptEmail, Me.colChargeableWeight, Me.colShipmentVolume, Me.colVolumeUnit, Me.colPaymentMethod, Me.colShipperDepartment, Me.colShipperAddress1, Me.colShipperAddress2, Me.colShipperAddress3, Me.colShipperCity, Me.colShipperState, Me.colShipperCountry, Me.colShipperZipCode, Me.colShipperPhone, Me.colShipperPhone2, Me.colShipperFax, Me.colShipperEmail, Me.colComments, Me.colDiscount, Me.colTax, Me.colCodValue, Me.colCodCurrency, Me.colDimensions, Me.colReceiverLookupReference, Me.colAccountEntity, Me.colThirdPartyAccountNumber, Me.colAccountCountryCode, Me.colShipmentDate, Me.colCreatedByShipmentEntry, Me.colModifiedByShipmentEntry})
        Me.grdvShipmentEntry.GridControl = Me.grdShipmentEntry
        Me.grdvShipmentEntry.Name = "grdvShipmentEntry"
        Me.grdvShipmentEntry.OptionsBehavior.Editable = False
        Me.grdvShipmentEntry.OptionsSelection.MultiSelect = True
        Me.grdvShipmentEntry.OptionsView.ColumnAutoWidth = False
        '
        'colWaybillStatus
        '
        resources.ApplyResources(Me.colWaybillStatus, "GridColumn1")
        Me.colWaybillStatus.ColumnEdit = Me.RepositoryItemPictureEdit1
        Me.colWaybillStatus.FieldName = "Image"
        Me.colWaybillStatus.Name = "colWaybillStatus"
        '
        'colWaybill_No
        '
        resources.ApplyResources(Me.colWaybill_No, "colWaybill_No")
        Me.colWaybill_No.FieldName = "Waybill_No"
        Me.colWaybill_No.Name = "colWaybill_No"
        '
        'colWaybill_Ref
        '
        resources.ApplyResources(Me.colWaybill_Ref, "colWaybill_Ref")
        Me.colWaybill_Ref.FieldName = "Waybill_Ref"
        Me.colWaybill_Ref.Name = "colWaybill_Ref"
        '
        'colOriginCode
        '
        resources.ApplyResources(Me.colOriginCode, "colOriginCode")
        Me.colOriginCode.FieldName = "Origin_Code"
        Me.colOriginCode.Name = "colOriginCode"
        '
        'colDestCode
        '
        resources.ApplyResources(Me.colDestCode, "colDestCode")
        Me.colDestCode.FieldName = "Dest_Code"
        Me.colDestCode.Name = "colDestCode"
        '
        'colShpr_Acct_No
        '
        resources.ApplyResources(Me.colShpr_Acct_No, "colShpr_Acct_No")
        Me.colShpr_Acct_No.FieldName = "Shpr_Acct_No"
        Me.colShpr_Acct_No.Name = "colShpr_Acct_No"
        '
        'colRcpt_Name
        '
        resources.ApplyResources(Me.colRcpt_Name, "colRcpt_Name")
        Me.colRcpt_Name.FieldName = "Rcpt_Name"
        Me.colRcpt_Name.Name = "colRcpt_Name"
        '
        'colRcpt_Co_Name
        '
        resources.ApplyResources(Me.colRcpt_Co_Name, "colRcpt_Co_Name")
        Me.colRcpt_Co_Name.FieldName = "Rcpt_Co_Dept"
        Me.colRcpt_Co_Name.Name = "colRcpt_Co_Name"
        '
        'colRcptAddress
        '
        resources.ApplyResources(Me.colRcptAddress, "colRcptAddress")
        Me.colRcptAddress.FieldName = "Rcpt_Addr1"
        Me.colRcptAddress.Name = "colRcptAddress"
        '
        'colRcpt_City
        '
        resources.ApplyResources(Me.colRcpt_City, "colRcpt_City")
        Me.colRcpt_City.FieldName = "Rcpt_City"
        Me.colRcpt_City.Name = "colRcpt_City"
        '
        'colRcptState
        '
        resources.ApplyResources(Me.colRcptState, "colRcptState")
        Me.colRcptState.FieldName = "Rcpt_State"
        Me.colRcptState.Name = "colRcptState"
        '
        'colRcptZip
        '
        resources.ApplyResources(Me.colRcptZip, "colRcptZip")
        Me.colRcptZip.FieldName = "Rcpt_Zip"
        Me.colRcptZip.Name = "colRcptZip"
        '
        'colRcpt_Country
        '
        resources.ApplyResources(Me.colRcpt_Country, "colRcpt_Country")
        Me.colRcpt_Country.FieldName = "Rcpt_Country"
        Me.colRcpt_Country.Name = "colRcpt_Country"
        '
        'colRcptPhone
        '
        resources.ApplyResources(Me.colRcptPhone, "colRcptPhone")
        Me.colRcptPhone.FieldName = "Rcpt_Phone1"
        Me.colRcptPhone.Name = "colRcptPhone"
        '
        'colProductGroup
        '
        resources.ApplyResources(Me.colProductGroup, "colProductGroup")
        Me.colProductGroup.FieldName = "Product_Group"
        Me.colProductGroup.Name = "colProductGroup"
        '
        'colProduct
        '
        resources.ApplyResources(Me.colProduct, "colProduct")
        Me.colProduct.FieldName = "Product"
        Me.colProduct.Name = "colProduct"
        '
        'colAddServices
        '
        resources.ApplyResources(Me.colAddServices, "colAddServices")
        Me.colAddServices.FieldName = "Services"
        Me.colAddServices.Name = "colAddServices"
        '
        'colNoOfPcs
        '
        resources.ApplyResources(Me.colNoOfPcs, "colNoOfPcs")
        Me.colNoOfPcs.FieldName = "No_of_Pieces"
        Me.colNoOfPcs.Name = "colNoOfPcs"
        '
        'colWeight
        '
        resources.ApplyResources(Me.colWeight, "colWeight")
        Me.colWeight.FieldName = "Shpt_Weight"
        Me.colWeight.Name = "colWeight"
        '
        'colWgtUnit
        '
        resources.ApplyResources(Me.colWgtUnit, "colWgtUnit")
        Me.colWgtUnit.FieldName = "Weight_Unit"
        Me.colWgtUnit.Name = "colWgtUnit"
        '
        'colDescription_Of_Goods
        '
        resources.ApplyResources(Me.colDescription_Of_Goods, "colDescription_Of_Goods")
        Me.colDescription_Of_Goods.FieldName = "Description_Of_Goods"
        Me.colDescription_Of_Goods.Name = "colDescription_Of_Goods"
        '
        'colCustoms_Value
        '
        resources.ApplyResources(Me.colCustoms_Value, "colCustoms_Value")
        Me.colCustoms_Value.FieldName = "Customs_Value"
        Me.colCustoms_Value.Name = "colCustoms_Value"
        '
        'colCustomsCurrency
        '
        resources.ApplyResources(Me.colCustomsCurrency, "colCustomsCurrency")
        Me.colCustomsCurrency.FieldName = "Customs_Currency"
        Me.colCustomsCurrency.Name = "colCustomsCurrency"
        '
        'colTotalPrice
        '
        resources.ApplyResources(Me.colTotalPrice, "colTotalPrice")
        Me.colTotalPrice.FieldName = "Total_Price"
        Me.colTotalPrice.Name = "colTotalPrice"
        '
        'colPrinted
        '
        resources.ApplyResources(Me.colPrinted, "colPrinted")
        Me.colPrinted.FieldName = "PrintedFlagText"
        Me.colPrinted.Name = "colPrinted"
        '
        'colValidation_Error
        '
        resources.ApplyResources(Me.colValidation_Error, "colValidation_Error")
        Me.colValidation_Error.FieldName = "Validation_Error"
        Me.colValidation_Error.Name = "colValidation_Error"
        '
        'colDate
        '
        resources.ApplyResources(Me.colDate, "colDate")
        Me.colDate.FieldName = "Ts"
        Me.colDate.Name = "colDate"
        '
        'colSentby_Login
        '
        resources.ApplyResources(Me.colSentby_Login, "colSentby_Login")
        Me.colSentby_Login.FieldName = "Sentby_Login"
        Me.colSentby_Login.Name = "colSentby_Login"
        '
        'colBatchName
        '
        resources.ApplyResources(Me.colBatchName, "colBatchName")
        Me.colBatchName.FieldName = "ImportBatchName"
        Me.colBatchName.Name = "colBatchName"
        '
        'colShprCompany
        '
        resources.ApplyResources(Me.colShprCompany, "colShprCompany")
        Me.colShprCompany.FieldName = "Shpr_Company"
        Me.colShprCompany.Name = "colShprCompany"
        '
        'colShprName
        '
        resources.ApplyResources(Me.colShprName, "colShprName")
        Me.colShprName.FieldName = "Shpr_Name"
        Me.colShprName.Name = "colShprName"
        '
        'colShprRef
        '
        resources.ApplyResources(Me.colShprRef, "colShprRef")
        Me.colShprRef.FieldName = "Shpr_Ref_No"
        Me.colShprRef.Name = "colShprRef"
        '
        'colRcptRef
        '
        resources.ApplyResources(Me.colRcptRef, "colRcptRef")
        Me.colRcptRef.FieldName = "Rcpt_Ref"
        Me.colRcptRef.Name = "colRcptRef"
        '
        'colRcpt_Acct_No
        '
        resources.ApplyResources(Me.colRcpt_Acct_No, "colRcpt_Acct_No")
        Me.colRcpt_Acct_No.FieldName = "Rcpt_Acct_No"
        Me.colRcpt_Acct_No.Name = "colRcpt_Acct_No"
        '
        'colRcptAddress2
        '
        resources.ApplyResources(Me.colRcptAddress2, "colRcptAddress2")
        Me.colRcptAddress2.FieldName = "Rcpt_Addr2"
        Me.colRcptAddress2.Name = "colRcptAddress2"
        '
        'colRcptAddress3
        '
        resources.ApplyResources(Me.colRcptAddress3, "colRcptAddress3")
        Me.colRcptAddress3.FieldName = "Rcpt_Addr3"
        Me.colRcptAddress3.Name = "colRcptAddress3"
        '
        'colRcptPhone2
        '
        resources.ApplyResources(Me.colRcptPhone2, "colRcptPhone2")
        Me.colRcptPhone2.FieldName = "Rcpt_Phone2"
        Me.colRcptPhone2.Name = "colRcptPhone2"
        '
        'colRcptFax
        '
        resources.ApplyResources(Me.colRcptFax, "colRcptFax")
        Me.colRcptFax.FieldName = "Rcpt_Fax"
        Me.colRcptFax.Name = "colRcptFax"
        '
        'colRcptEmail
        '
        resources.ApplyResources(Me.colRcptEmail, "colRcptEmail")
        Me.colRcptEmail.FieldName = "Rcpt_Email"
        Me.colRcptEmail.Name = "colRcptEmail"
        '
        'colChargeableWeight
        '
        resources.ApplyResources(Me.colChargeableWeight, "colChargeableWeight")
        Me.colChargeableWeight.FieldName = "Chargeable_Weight"
        Me.colChargeableWeight.Name = "colChargeableWeight"
        '
        'colShipmentVolume
        '
        resources.ApplyResources(Me.colShipmentVolume, "colShipmentVolume")
        Me.colShipmentVolume.FieldName = "Shpt_Volume"
        Me.colShipmentVolume.Name = "colShipmentVolume"
        '
        'colVolumeUnit
        '
        resources.ApplyResources(Me.colVolumeUnit, "colVolumeUnit")
        Me.colVolumeUnit.FieldName = "Volume_Unit"
        Me.colVolumeUnit.Name = "colVolumeUnit"
        '
        'colPaymentMethod
        '
        resources.ApplyResources(Me.colPaymentMethod, "colPaymentMethod")
        Me.colPaymentMethod.FieldName = "Payment_method"
        Me.colPaymentMethod.Name = "colPaymentMethod"
        '
        'colShipperDepartment
        '
        resources.ApplyResources(Me.colShipperDepartment, "colShipperDepartment")
        Me.colShipperDepartment.FieldName = "Shpr_Dept"
        Me.colShipperDepartment.Name = "colShipperDepartment"
        '
        'colShipperAddress1
        '
        resources.ApplyResources(Me.colShipperAddress1, "colShipperAddress1")
        Me.colShipperAddress1.FieldName = "Shpr_Addr1"
        Me.colShipperAddress1.Name = "colShipperAddress1"
        '
        'colShipperAddress2
        '
        resources.ApplyResources(Me.colShipperAddress2, "colShipperAddress2")
        Me.colShipperAddress2.FieldName = "Shpr_Addr2"
        Me.colShipperAddress2.Name = "colShipperAddress2"
        '
        'colShipperAddress3
        '
        resources.ApplyResources(Me.colShipperAddress3, "colShipperAddress3")
        Me.colShipperAddress3.FieldName = "Shpr_Addr3"
        Me.colShipperAddress3.Name = "colShipperAddress3"
        '
        'colShipperCity
        '
        resources.ApplyResources(Me.colShipperCity, "colShipperCity")
        Me.colShipperCity.FieldName = "Shpr_City"
        Me.colShipperCity.Name = "colShipperCity"
        '
        'colShipperState
        '
        resources.ApplyResources(Me.colShipperState, "colShipperState")
        Me.colShipperState.FieldName = "Shpr_State"
        Me.colShipperState.Name = "colShipperState"
        '
        'colShipperCountry
        '
        resources.ApplyResources(Me.colShipperCountry, "colShipperCountry")
        Me.colShipperCountry.FieldName = "Shpr_Country"
        Me.colShipperCountry.Name = "colShipperCountry"
        '
        'colShipperZipCode
        '
        resources.ApplyResources(Me.colShipperZipCode, "colShipperZipCode")
        Me.colShipperZipCode.FieldName = "Shpr_Zip"
        Me.colShipperZipCode.Name = "colShipperZipCode"
        '
        'colShipperPhone
        '
        resources.ApplyResources(Me.colShipperPhone, "colShipperPhone")
        Me.colShipperPhone.FieldName = "Shpr_Phone1"
        Me.colShipperPhone.Name = "colShipperPhone"
        '
        'colShipperPhone2
        '
        resources.ApplyResources(Me.colShipperPhone2, "colShipperPhone2")
        Me.colShipperPhone2.FieldName = "Shpr_Phone2"
        Me.colShipperPhone2.Name = "colShipperPhone2"
        '
        'colShipperFax
        '
        resources.ApplyResources(Me.colShipperFax, "colShipperFax")
        Me.colShipperFax.FieldName = "Shpr_Fax"
        Me.colShipperFax.Name = "colShipperFax"
        '
        'colShipperEmail
        '
        resources.ApplyResources(Me.colShipperEmail, "colShipperEmail")
        Me.colShipperEmail.FieldName = "Shpr_Email"
        Me.colShipperEmail.Name = "colShipperEmail"
        '
        'colComments
        '
        resources.ApplyResources(Me.colComments, "colComments")
        Me.colComments.FieldName = "Comments"
        Me.colComments.Name = "colComments"
        '
        'colDiscount
        '
        resources.ApplyResources(Me.colDiscount, "colDiscount")
        Me.colDiscount.FieldName = "Discount"
        Me.colDiscount.Name = "colDiscount"
        '
        'colTax
        '
        resources.ApplyResources(Me.colTax, "colTax")
        Me.colTax.FieldName = "Tax"
        Me.colTax.Name = "colTax"
        '
        'colCodValue
        '
        resources.ApplyResources(Me.colCodValue, "colCodValue")
        Me.colCodValue.FieldName = "COD_Value"
        Me.colCodValue.Name = "colCodValue"
        '
        'colCodCurrency
        '
        resources.ApplyResources(Me.colCodCurrency, "colCodCurrency")
        Me.colCodCurrency.FieldName = "COD_Currency"
        Me.colCodCurrency.Name = "colCodCurrency"
        '
        'colDimensions
        '
        resources.ApplyResources(Me.colDimensions, "colDimensions")
        Me.colDimensions.FieldName = "Dimensions"
        Me.colDimensions.Name = "colDimensions"
        '
        'colReceiverLookupReference
        '
        resources.ApplyResources(Me.colReceiverLookupReference, "colReceiverLookupReference")
        Me.colReceiverLookupReference.FieldName = "Rcpt_LookupRef"
        Me.colReceiverLookupReference.Name = "colReceiverLookupReference"
        '
        'colAccountEntity
        '
        resources.ApplyResources(Me.colAccountEntity, "colAccountEntity")
        Me.colAccountEntity.FieldName = "AccountEntity"
        Me.colAccountEntity.Name = "colAccountEntity"
        '
        'colThirdPartyAccountNumber
        '
        resources.ApplyResources(Me.colThirdPartyAccountNumber, "colThirdPartyAccountNumber")
        Me.colThirdPartyAccountNumber.FieldName = "ThirdParty_Acc_No"
        Me.colThirdPartyAccountNumber.Name = "colThirdPartyAccountNumber"
        '
        'colAccountCountryCode
        '
        resources.ApplyResources(Me.colAccountCountryCode, "colAccountCountryCode")
        Me.colAccountCountryCode.FieldName = "Account_CountryCode"
        Me.colAccountCountryCode.Name = "colAccountCountryCode"
        '
        'colShipmentDate
        '
        resources.ApplyResources(Me.colShipmentDate, "colShipmentDate")
        Me.colShipmentDate.FieldName = "Ship_Date"
        Me.colShipmentDate.Name = "colShipmentDate"
        '
        'colCreatedByShipmentEntry
        '
        resources.ApplyResources(Me.colCreatedByShipmentEntry, "colCreatedByShipmentEntry")
        Me.colCreatedByShipmentEntry.FieldName = "CreatedBy"
        Me.colCreatedByShipmentEntry.Name = "colCreatedByShipmentEntry"
        '
        'colModifiedByShipmentEntry
        '
        resources.ApplyResources(Me.colModifiedByShipmentEntry, "colModifiedByShipmentEntry")
        Me.colModifiedByShipmentEntry.FieldName = "ModifiedBy"
        Me.colModifiedByShipmentEntry.Name = "colModifiedByShipmentEntry"
        '
        'RepositoryItemPictureEdit1
        '
        resources.ApplyResources(Me.RepositoryItemPictureEdit1, "RepositoryItemPictureEdit1")
        Me.RepositoryItemPictureEdit1.Name = "RepositoryItemPictureEdit1"
        '
        'RepositoryItemImageEdit2
        '
        resources.ApplyResources(Me.RepositoryItemImageEdit2, "RepositoryItemImageEdit2")
        Me.RepositoryItemImageEdit2.Name = "RepositoryItemImageEdit2"
        '
        'tpShipmentLog
        '
        Me.tpShipmentLog.Controls.Add(Me.pnlShipmentLog)
        resources.ApplyResources(Me.tpShipmentLog, "tpShipmentLog")
        Me.tpShipmentLog.Name = "tpShipmentLog"
        Me.tpShipmentLog.UseVisualStyleBackColor = True
        '
        'pnlShipmentLog
        '
        Me.pnlShipmentLog.Controls.Add(Me.grdShipmentLog)
        resources.ApplyResources(Me.pnlShipmentLog, "pnlShipmentLog")
        Me.pnlShipmentLog.Name = "pnlShipmentLog"
        '
        'grdShipmentLog
        '
        resources.ApplyResources(Me.grdShipmentLog, "grdShipmentLog")
        Me.grdShipmentLog.MainView = Me.grdvShipmentLog
        Me.grdShipmentLog.Name = "grdShipmentLog"
        Me.grdShipmentLog.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repositoryItemTextEdit1, Me.RepositoryItemPictureEdit2, Me.RepositoryItemHyperLinkEdit2, Me.repositoryItemMemoEdit2})
        Me.grdShipmentLog.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvShipmentLog, Me.crdvShipmentLog})
        '
        'grdvShipmentLog
        '
        Me.grdvShipmentLog.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colLogShipmentNumber, Me.colLogShipmentReference, Me.colLogDate, Me.colLogManifestName, Me.colLogOrgCode, Me.colLogDest, Me.colLogShippingAccount, Me.colLogReceiverName, Me.colLogReceiverContact, Me.colLogReceiverCity, Me.colLogReceiverCountry, Me.colLogProductGroupName, Me.colLogServiceName, Me.colLogPcs, Me.colLogWgt, Me.colLogWeightUnit, Me.colLogLastStatus, Me.colLogUpdateDate, Me.colLogAdditionalServices, Me.colLogShpr_Name, Me.colLogReceiverAdd, Me.colLogReceiverState, Me.colLogReceiverZip, Me.colLogCustomsCur, Me.colLogCustomsValue, Me.colLogDescOfGoods, Me.colLogSentBy, Me.colLogUpdateLocation, Me.colLogUpdatePcs, Me.colLogDeliveredTo, Me.colLogShipperCompany, Me.colLogRcptReference, Me.colLogShipperRef, Me.colLogManifest, Me.colLogRcpt_Acct_No, Me.colLogRcptAddress2, Me.colLogRcptAddress3, Me.colLogRcptPhone, Me.colLogRcptPhone2, Me.colLogRcptFax, Me.colLogRcptEmail, Me.colLogChargeableWeight, Me.colLogShipmentVolume, Me.colLogVolumeUnit, Me.colLogPaymentMethod, Me.colLogShipperDepartment, Me.colLogShipperAddress1, Me.colLogShipperAddress2, Me.colLogShipperAddress3, Me.colLogShipperCity, Me.colLogShipperState, Me.colLogShipperCountry, Me.colLogShipperZipCode, Me.colLogShipperPhone, Me.colLogShipperPhone2, Me.colLogShipperFax, Me.colLogShipperEmail, Me.colLogComments, Me.colLogDiscount, Me.colLogTax, Me.colLogCodValue, Me.colLogCodCurrency, Me.colLogPrinted, Me.colLogDimensions, Me.colLogReceiverLookupReference, Me.colLogAccountEntity, Me.colLogThirdPartyAccountNumber, Me.colLogAccountCountryCode, Me.colLogCreatedBy, Me.colLogModifiedBy})
        Me.grdvShipmentLog.GridControl = Me.grdShipmentLog
        Me.grdvShipmentLog.Name = "grdvShipmentLog"
        Me.grdvShipmentLog.OptionsBehavior.Editable = False
        Me.grdvShipmentLog.OptionsSelection.MultiSelect = True
        Me.grdvShipmentLog.OptionsView.ColumnAutoWidth = False
        '
        'colLogShipmentNumber
        '
        resources.ApplyResources(Me.colLogShipmentNumber, "colLogShipperNumber")
        Me.colLogShipmentNumber.FieldName = "Waybill_No"
        Me.colLogShipmentNumber.Name = "colLogShipmentNumber"
        '
        'colLogShipmentReference
        '
        resources.ApplyResources(Me.colLogShipmentReference, "colLogShipmentReference")
        Me.colLogShipmentReference.FieldName = "Waybill_Ref"
        Me.colLogShipmentReference.Name = "colLogShipmentReference"
        '
        'colLogDate
        '
        resources.ApplyResources(Me.colLogDate, "colLogDate")
        Me.colLogDate.FieldName = "Ship_Date"
        Me.colLogDate.Name = "colLogDate"
        '
        'colLogManifestName
        '
        resources.ApplyResources(Me.colLogManifestName, "colLogManifestName")
        Me.colLogManifestName.FieldName = "ManifestName"
        Me.colLogManifestName.Name = "colLogManifestName"
        '
        'colLogOrgCode
        '
        resources.ApplyResources(Me.colLogOrgCode, "colLogOrgCode")
        Me.colLogOrgCode.FieldName = "Origin_Code"
        Me.colLogOrgCode.Name = "colLogOrgCode"
        '
        'colLogDest
        '
        resources.ApplyResources(Me.colLogDest, "colLogDest")
        Me.colLogDest.FieldName = "Dest_Code"
        Me.colLogDest.Name = "colLogDest"
        '
        'colLogShippingAccount
        '
        resources.ApplyResources(Me.colLogShippingAccount, "colLogShippingAccount")
        Me.colLogShippingAccount.FieldName = "Shpr_Acct_No"
        Me.colLogShippingAccount.Name = "colLogShippingAccount"
        '
        'colLogReceiverName
        '
        resources.ApplyResources(Me.colLogReceiverName, "colLogReceiverName")
        Me.colLogReceiverName.FieldName = "Rcpt_Name"
        Me.colLogReceiverName.Name = "colLogReceiverName"
        '
        'colLogReceiverContact
        '
        resources.ApplyResources(Me.colLogReceiverContact, "colLogReceiverContact")
        Me.colLogReceiverContact.FieldName = "Rcpt_Co_Dept"
        Me.colLogReceiverContact.Name = "colLogReceiverContact"
        '
        'colLogReceiverCity
        '
        resources.ApplyResources(Me.colLogReceiverCity, "colLogReceiverCity")
        Me.colLogReceiverCity.FieldName = "Rcpt_City"
        Me.colLogReceiverCity.Name = "colLogReceiverCity"
        '
        'colLogReceiverCountry
        '
        resources.ApplyResources(Me.colLogReceiverCountry, "colLogReceiverCountry")
        Me.colLogReceiverCountry.FieldName = "ReceiverCountryName"
        Me.colLogReceiverCountry.Name = "colLogReceiverCountry"
        '
        'colLogProductGroupName
        '
        resources.ApplyResources(Me.colLogProductGroupName, "colLogProductGroupName")
        Me.colLogProductGroupName.FieldName = "ProductGroupName"
        Me.colLogProductGroupName.Name = "colLogProductGroupName"
        '
        'colLogServiceName
        '
        resources.ApplyResources(Me.colLogServiceName, "colLogServiceName")
        Me.colLogServiceName.FieldName = "ProductName"
        Me.colLogServiceName.Name = "colLogServiceName"
        '
        'colLogPcs
        '
        resources.ApplyResources(Me.colLogPcs, "colLogPcs")
        Me.colLogPcs.FieldName = "No_of_Pieces"
        Me.colLogPcs.Name = "colLogPcs"
        '
        'colLogWgt
        '
        resources.ApplyResources(Me.colLogWgt, "colLogWgt")
        Me.colLogWgt.FieldName = "Shpt_Weight"
        Me.colLogWgt.Name = "colLogWgt"
        '
        'colLogWeightUnit
        '
        resources.ApplyResources(Me.colLogWeightUnit, "colLogWeightUnit")
        Me.colLogWeightUnit.FieldName = "Weight_Unit"
        Me.colLogWeightUnit.Name = "colLogWeightUnit"
        '
        'colLogLastStatus
        '
        resources.ApplyResources(Me.colLogLastStatus, "colLogLastStatus")
        Me.colLogLastStatus.FieldName = "Tracking_LastStatus"
        Me.colLogLastStatus.Name = "colLogLastStatus"
        '
        'colLogUpdateDate
        '
        resources.ApplyResources(Me.colLogUpdateDate, "colLogUpdateDate")
        Me.colLogUpdateDate.FieldName = "Tracking_LastActionDate"
        Me.colLogUpdateDate.Name = "colLogUpdateDate"
        '
        'colLogAdditionalServices
        '
        resources.ApplyResources(Me.colLogAdditionalServices, "colLogAdditionalServices")
        Me.colLogAdditionalServices.FieldName = "Services"
        Me.colLogAdditionalServices.Name = "colLogAdditionalServices"
        '
        'colLogShpr_Name
        '
        resources.ApplyResources(Me.colLogShpr_Name, "colLogShpr_Name")
        Me.colLogShpr_Name.FieldName = "Shpr_Name"
        Me.colLogShpr_Name.Name = "colLogShpr_Name"
        '
        'colLogReceiverAdd
        '
        resources.ApplyResources(Me.colLogReceiverAdd, "colLogReceiverAdd")
        Me.colLogReceiverAdd.FieldName = "Rcpt_Addr1"
        Me.colLogReceiverAdd.Name = "colLogReceiverAdd"
        '
        'colLogReceiverState
        '
        resources.ApplyResources(Me.colLogReceiverState, "colLogReceiverState")
        Me.colLogReceiverState.FieldName = "Rcpt_State"
        Me.colLogReceiverState.Name = "colLogReceiverState"
        '
        'colLogReceiverZip
        '
        resources.ApplyResources(Me.colLogReceiverZip, "colLogReceiverZip")
        Me.colLogReceiverZip.FieldName = "Rcpt_Zip"
        Me.colLogReceiverZip.Name = "colLogReceiverZip"
        '
        'colLogCustomsCur
        '
        resources.ApplyResources(Me.colLogCustomsCur, "colLogCustomsCur")
        Me.colLogCustomsCur.FieldName = "Customs_Currency"
        Me.colLogCustomsCur.Name = "colLogCustomsCur"
        '
        'colLogCustomsValue
        '
        resources.ApplyResources(Me.colLogCustomsValue, "colLogCustomsValue")
        Me.colLogCustomsValue.FieldName = "Customs_Value"
        Me.colLogCustomsValue.Name = "colLogCustomsValue"
        '
        'colLogDescOfGoods
        '
        resources.ApplyResources(Me.colLogDescOfGoods, "colLogDescOfGoods")
        Me.colLogDescOfGoods.FieldName = "Description_Of_Goods"
        Me.colLogDescOfGoods.Name = "colLogDescOfGoods"
        '
        'colLogSentBy
        '
        resources.ApplyResources(Me.colLogSentBy, "colLogSentBy")
        Me.colLogSentBy.FieldName = "Sentby_Login"
        Me.colLogSentBy.Name = "colLogSentBy"
        '
        'colLogUpdateLocation
        '
        resources.ApplyResources(Me.colLogUpdateLocation, "colLogUpdateLocation")
        Me.colLogUpdateLocation.FieldName = "Tracking_LastLocation"
        Me.colLogUpdateLocation.Name = "colLogUpdateLocation"
        '
        'colLogUpdatePcs
        '
        resources.ApplyResources(Me.colLogUpdatePcs, "colLogUpdatePcs")
        Me.colLogUpdatePcs.FieldName = "Tracking_Pieces"
        Me.colLogUpdatePcs.Name = "colLogUpdatePcs"
        '
        'colLogDeliveredTo
        '
        resources.ApplyResources(Me.colLogDeliveredTo, "colLogDeliveredTo")
        Me.colLogDeliveredTo.FieldName = "Tracking_DeliveredTo"
        Me.colLogDeliveredTo.Name = "colLogDeliveredTo"
        '
        'colLogShipperCompany
        '
        resources.ApplyResources(Me.colLogShipperCompany, "colLogShipperCompany")
        Me.colLogShipperCompany.FieldName = "Shpr_Company"
        Me.colLogShipperCompany.Name = "colLogShipperCompany"
        '
        'colLogRcptReference
        '
        resources.ApplyResources(Me.colLogRcptReference, "colLogRcptReference")
        Me.colLogRcptReference.FieldName = "Rcpt_Ref"
        Me.colLogRcptReference.Name = "colLogRcptReference"
        '
        'colLogShipperRef
        '
        resources.ApplyResources(Me.colLogShipperRef, "colLogShipperRef")
        Me.colLogShipperRef.FieldName = "Shpr_Ref_No"
        Me.colLogShipperRef.Name = "colLogShipperRef"
        '
        'colLogManifest
        '
        resources.ApplyResources(Me.colLogManifest, "colLogManifest")
        Me.colLogManifest.FieldName = "Manifest_ID"
        Me.colLogManifest.Name = "colLogManifest"
        '
        'colLogRcpt_Acct_No
        '
        resources.ApplyResources(Me.colLogRcpt_Acct_No, "colLogRcpt_Acct_No")
        Me.colLogRcpt_Acct_No.FieldName = "Rcpt_Acct_No"
        Me.colLogRcpt_Acct_No.Name = "colLogRcpt_Acct_No"
        '
        'colLogRcptAddress2
        '
        resources.ApplyResources(Me.colLogRcptAddress2, "colLogRcptAddress2")
        Me.colLogRcptAddress2.FieldName = "Rcpt_Addr2"
        Me.colLogRcptAddress2.Name = "colLogRcptAddress2"
        '
        'colLogRcptAddress3
        '
        resources.ApplyResources(Me.colLogRcptAddress3, "colLogRcptAddress3")
        Me.colLogRcptAddress3.FieldName = "Rcpt_Addr3"
        Me.colLogRcptAddress3.Name = "colLogRcptAddress3"
        '
        'colLogRcptPhone
        '
        resources.ApplyResources(Me.colLogRcptPhone, "colLogRcptPhone")
        Me.colLogRcptPhone.FieldName = "Rcpt_Phone1"
        Me.colLogRcptPhone.Name = "colLogRcptPhone"
        '
        'colLogRcptPhone2
        '
        resources.ApplyResources(Me.colLogRcptPhone2, "colLogRcptPhone2")
        Me.colLogRcptPhone2.FieldName = "Rcpt_Phone2"
        Me.colLogRcptPhone2.Name = "colLogRcptPhone2"
        '
        'colLogRcptFax
        '
        resources.ApplyResources(Me.colLogRcptFax, "colLogRcptFax")
        Me.colLogRcptFax.FieldName = "Rcpt_Fax"
        Me.colLogRcptFax.Name = "colLogRcptFax"
        '
        'colLogRcptEmail
        '
        resources.ApplyResources(Me.colLogRcptEmail, "colLogRcptEmail")
        Me.colLogRcptEmail.FieldName = "Rcpt_Email"
        Me.colLogRcptEmail.Name = "colLogRcptEmail"
        '
        'colLogChargeableWeight
        '
        resources.ApplyResources(Me.colLogChargeableWeight, "colLogChargeableWeight")
        Me.colLogChargeableWeight.FieldName = "Chargeable_Weight"
        Me.colLogChargeableWeight.Name = "colLogChargeableWeight"
        '
        'colLogShipmentVolume
        '
        resources.ApplyResources(Me.colLogShipmentVolume, "colLogShipmentVolume")
        Me.colLogShipmentVolume.FieldName = "Shpt_Volume"
        Me.colLogShipmentVolume.Name = "colLogShipmentVolume"
        '
        'colLogVolumeUnit
        '
        resources.ApplyResources(Me.colLogVolumeUnit, "colLogVolumeUnit")
        Me.colLogVolumeUnit.FieldName = "Volume_Unit"
        Me.colLogVolumeUnit.Name = "colLogVolumeUnit"
        '
        'colLogPaymentMethod
        '
        resources.ApplyResources(Me.colLogPaymentMethod, "colLogPaymentMethod")
        Me.colLogPaymentMethod.FieldName = "Payment_method"
        Me.colLogPaymentMethod.Name = "colLogPaymentMethod"
        '
        'colLogShipperDepartment
        '
        resources.ApplyResources(Me.colLogShipperDepartment, "colLogShipperDepartment")
        Me.colLogShipperDepartment.FieldName = "Shpr_Dept"
        Me.colLogShipperDepartment.Name = "colLogShipperDepartment"
        '
        'colLogShipperAddress1
        '
        resources.ApplyResources(Me.colLogShipperAddress1, "colLogShipperAddress1")
        Me.colLogShipperAddress1.FieldName = "Shpr_Addr1"
        Me.colLogShipperAddress1.Name = "colLogShipperAddress1"
        '
        'colLogShipperAddress2
        '
        resources.ApplyResources(Me.colLogShipperAddress2, "colLogShipperAddress2")
        Me.colLogShipperAddress2.FieldName = "Shpr_Addr2"
        Me.colLogShipperAddress2.Name = "colLogShipperAddress2"
        '
        'colLogShipperAddress3
        '
        resources.ApplyResources(Me.colLogShipperAddress3, "colLogShipperAddress3")
        Me.colLogShipperAddress3.FieldName = "Shpr_Addr3"
        Me.colLogShipperAddress3.Name = "colLogShipperAddress3"
        '
        'colLogShipperCity
        '
        resources.ApplyResources(Me.colLogShipperCity, "colLogShipperCity")
        Me.colLogShipperCity.FieldName = "Shpr_City"
        Me.colLogShipperCity.Name = "colLogShipperCity"
        '
        'colLogShipperState
        '
        resources.ApplyResources(Me.colLogShipperState, "colLogShipperState")
        Me.colLogShipperState.FieldName = "Shpr_State"
        Me.colLogShipperState.Name = "colLogShipperState"
        '
        'colLogShipperCountry
        '
        resources.ApplyResources(Me.colLogShipperCountry, "colLogShipperCountry")
        Me.colLogShipperCountry.FieldName = "Shpr_Country"
        Me.colLogShipperCountry.Name = "colLogShipperCountry"
        '
        'colLogShipperZipCode
        '
        resources.ApplyResources(Me.colLogShipperZipCode, "colLogShipperZipCode")
        Me.colLogShipperZipCode.FieldName = "Shpr_Zip"
        Me.colLogShipperZipCode.Name = "colLogShipperZipCode"
        '
        'colLogShipperPhone
        '
        resources.ApplyResources(Me.colLogShipperPhone, "colLogShipperPhone")
        Me.colLogShipperPhone.FieldName = "Shpr_Phone1"
        Me.colLogShipperPhone.Name = "colLogShipperPhone"
        '
        'colLogShipperPhone2
        '
        resources.ApplyResources(Me.colLogShipperPhone2, "colLogShipperPhone2")
        Me.colLogShipperPhone2.FieldName = "Shpr_Phone2"
        Me.colLogShipperPhone2.Name = "colLogShipperPhone2"
        '
        'colLogShipperFax
        '
        resources.ApplyResources(Me.colLogShipperFax, "colLogShipperFax")
        Me.colLogShipperFax.FieldName = "Shpr_Fax"
        Me.colLogShipperFax.Name = "colLogShipperFax"
        '
        'colLogShipperEmail
        '
        resources.ApplyResources(Me.colLogShipperEmail, "colLogShipperEmail")
        Me.colLogShipperEmail.FieldName = "Shpr_Email"
        Me.colLogShipperEmail.Name = "colLogShipperEmail"
        '
        'colLogComments
        '
        resources.ApplyResources(Me.colLogComments, "colLogComments")
        Me.colLogComments.FieldName = "Comments"
        Me.colLogComments.Name = "colLogComments"
        '
        'colLogDiscount
        '
        resources.ApplyResources(Me.colLogDiscount, "colLogDiscount")
        Me.colLogDiscount.FieldName = "Discount"
        Me.colLogDiscount.Name = "colLogDiscount"
        '
        'colLogTax
        '
        resources.ApplyResources(Me.colLogTax, "colLogTax")
        Me.colLogTax.FieldName = "Tax"
        Me.colLogTax.Name = "colLogTax"
        '
        'colLogCodValue
        '
        resources.ApplyResources(Me.colLogCodValue, "colLogCodValue")
        Me.colLogCodValue.FieldName = "COD_Value"
        Me.colLogCodValue.Name = "colLogCodValue"
        '
        'colLogCodCurrency
        '
        resources.ApplyResources(Me.colLogCodCurrency, "colLogCodCurrency")
        Me.colLogCodCurrency.FieldName = "COD_Currency"
        Me.colLogCodCurrency.Name = "colLogCodCurrency"
        '
        'colLogPrinted
        '
        resources.ApplyResources(Me.colLogPrinted, "colLogPrinted")
        Me.colLogPrinted.FieldName = "PrintedFlagText"
        Me.colLogPrinted.Name = "colLogPrinted"
        '
        'colLogDimensions
        '
        resources.ApplyResources(Me.colLogDimensions, "colLogDimensions")
        Me.colLogDimensions.FieldName = "Dimensions"
        Me.colLogDimensions.Name = "colLogDimensions"
        '
        'colLogReceiverLookupReference
        '
        resources.ApplyResources(Me.colLogReceiverLookupReference, "colLogReceiverLookupReference")
        Me.colLogReceiverLookupReference.FieldName = "Rcpt_LookupRef"
        Me.colLogReceiverLookupReference.Name = "colLogReceiverLookupReference"
        '
        'colLogAccountEntity
        '
        resources.ApplyResources(Me.colLogAccountEntity, "colLogAccountEntity")
        Me.colLogAccountEntity.FieldName = "AccountEntity"
        Me.colLogAccountEntity.Name = "colLogAccountEntity"
        '
        'colLogThirdPartyAccountNumber
        '
        resources.ApplyResources(Me.colLogThirdPartyAccountNumber, "colLogThirdPartyAccountNumber")
        Me.colLogThirdPartyAccountNumber.FieldName = "ThirdParty_Acc_No"
        Me.colLogThirdPartyAccountNumber.Name = "colLogThirdPartyAccountNumber"
        '
        'colLogAccountCountryCode
        '
        resources.ApplyResources(Me.colLogAccountCountryCode, "colLogAccountCountryCode")
        Me.colLogAccountCountryCode.FieldName = "Account_CountryCode"
        Me.colLogAccountCountryCode.Name = "colLogAccountCountryCode"
        '
        'colLogCreatedBy
        '
        resources.ApplyResources(Me.colLogCreatedBy, "colLogCreatedBy")
        Me.colLogCreatedBy.FieldName = "CreatedBy"
        Me.colLogCreatedBy.Name = "colLogCreatedBy"
        '
        'colLogModifiedBy
        '
        resources.ApplyResources(Me.colLogModifiedBy, "colLogModifiedBy")
        Me.colLogModifiedBy.FieldName = "ModifiedBy"
        Me.colLogModifiedBy.Name = "colLogModifiedBy"
        '
        'repositoryItemTextEdit1
        '
        resources.ApplyResources(Me.repositoryItemTextEdit1, "repositoryItemTextEdit1")
        Me.repositoryItemTextEdit1.Name = "repositoryItemTextEdit1"
        '
        'RepositoryItemPictureEdit2
        '
        resources.ApplyResources(Me.RepositoryItemPictureEdit2, "RepositoryItemPictureEdit2")
        Me.RepositoryItemPictureEdit2.Name = "RepositoryItemPictureEdit2"
        '
        'RepositoryItemHyperLinkEdit2
        '
        resources.ApplyResources(Me.RepositoryItemHyperLinkEdit2, "RepositoryItemHyperLinkEdit2")
        Me.RepositoryItemHyperLinkEdit2.Name = "RepositoryItemHyperLinkEdit2"
        '
        'repositoryItemMemoEdit2
        '
        resources.ApplyResources(Me.repositoryItemMemoEdit2, "repositoryItemMemoEdit2")
        Me.repositoryItemMemoEdit2.Name = "repositoryItemMemoEdit2"
        '
        'crdvShipmentLog
        '
        resources.ApplyResources(Me.crdvShipmentLog, "crdvShipmentLog")
        Me.crdvShipmentLog.Columns.AddRange(New DevExpress.XtraGrid.Columns.LayoutViewColumn() {Me.colcrdWaybillNumber, Me.colcrdWaybillReference, Me.colcrdWaybillPaymentMethod, Me.colcrdWaybillProductGroup, Me.colcrdWaybillProductType, Me.colcrdWaybillNumberOfPieces, Me.colcrdWaybillWeight, Me.colcrdWaybillWeightUnit, Me.colcrdWaybillGoodsDescription, Me.colcrdShipperReference, Me.colcrdShipperName, Me.colcrdShipperContact, Me.colcrdShipperDepartment, Me.colcrdShipperAddress, Me.colcrdShipperCity, Me.colcrdShipperState, Me.colcrdShipperPostCode, Me.colcrdShipperCountry, Me.colcrdShipperPhone1, Me.colcrdRecipientReference, Me.colcrdRecipientName, Me.colcrdRecipientContact, Me.colcrdRecipientAddress, Me.colcrdRecipientCity, Me.colcrdRecipientState, Me.colcrdRecipientPostCode, Me.colcrdRecipientCountry, Me.colcrdRecipientPhone, Me.colcrdRecipientShortCode})
        Me.crdvShipmentLog.GridControl = Me.grdShipmentLog
        Me.crdvShipmentLog.Name = "crdvShipmentLog"
        Me.crdvShipmentLog.OptionsBehavior.Editable = False
        Me.crdvShipmentLog.OptionsSelection.MultiSelect = True
        Me.crdvShipmentLog.TemplateCard = Me.LayoutViewCard1
        '
        'colcrdWaybillNumber
        '
        resources.ApplyResources(Me.colcrdWaybillNumber, "colcrdWaybillNumber")
        Me.colcrdWaybillNumber.FieldName = "Waybill_No"
        Me.colcrdWaybillNumber.LayoutViewField = Me.layoutViewField_LayoutViewColumn1
        Me.colcrdWaybillNumber.Name = "colcrdWaybillNumber"
        '
        'layoutViewField_LayoutViewColumn1
        '
        Me.layoutViewField_LayoutViewColumn1.Name = "layoutViewField_LayoutViewColumn1"
        '
        'colcrdWaybillReference
        '
        resources.ApplyResources(Me.colcrdWaybillReference, "colcrdWaybillReference")
        Me.colcrdWaybillReference.FieldName = "Waybill_Ref"
        Me.colcrdWaybillReference.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_1
        Me.colcrdWaybillReference.Name = "colcrdWaybillReference"
        '
        'layoutViewField_LayoutViewColumn1_1
        '
        Me.layoutViewField_LayoutViewColumn1_1.Name = "layoutViewField_LayoutViewColumn1_1"
        '
        'colcrdWaybillPaymentMethod
        '
        resources.ApplyResources(Me.colcrdWaybillPaymentMethod, "colcrdWaybillPaymentMethod")
        Me.colcrdWaybillPaymentMethod.FieldName = "Payment_method"
        Me.colcrdWaybillPaymentMethod.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_2
        Me.colcrdWaybillPaymentMethod.Name = "colcrdWaybillPaymentMethod"
        '
        'layoutViewField_LayoutViewColumn1_2
        '
        Me.layoutViewField_LayoutViewColumn1_2.Name = "layoutViewField_LayoutViewColumn1_2"
        '
        'colcrdWaybillProductGroup
        '
        resources.ApplyResources(Me.colcrdWaybillProductGroup, "colcrdWaybillProductGroup")
        Me.colcrdWaybillProductGroup.FieldName = "ProductGroupName"
        Me.colcrdWaybillProductGroup.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_3
        Me.colcrdWaybillProductGroup.Name = "colcrdWaybillProductGroup"
        '
        'layoutViewField_LayoutViewColumn1_3
        '
        Me.layoutViewField_LayoutViewColumn1_3.Name = "layoutViewField_LayoutViewColumn1_3"
        '
        'colcrdWaybillProductType
        '
        resources.ApplyResources(Me.colcrdWaybillProductType, "colcrdWaybillProductType")
        Me.colcrdWaybillProductType.FieldName = "ProductName"
        Me.colcrdWaybillProductType.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_4
        Me.colcrdWaybillProductType.Name = "colcrdWaybillProductType"
        '
        'layoutViewField_LayoutViewColumn1_4
        '
        Me.layoutViewField_LayoutViewColumn1_4.Name = "layoutViewField_LayoutViewColumn1_4"
        '
        'colcrdWaybillNumberOfPieces
        '
        resources.ApplyResources(Me.colcrdWaybillNumberOfPieces, "colcrdWaybillNumberOfPieces")
        Me.colcrdWaybillNumberOfPieces.FieldName = "No_of_Pieces"
        Me.colcrdWaybillNumberOfPieces.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_5
        Me.colcrdWaybillNumberOfPieces.Name = "colcrdWaybillNumberOfPieces"
        '
        'layoutViewField_LayoutViewColumn1_5
        '
        Me.layoutViewField_LayoutViewColumn1_5.Name = "layoutViewField_LayoutViewColumn1_5"
        '
        'colcrdWaybillWeight
        '
        resources.ApplyResources(Me.colcrdWaybillWeight, "colcrdWaybillWeight")
        Me.colcrdWaybillWeight.FieldName = "Shpt_Weight"
        Me.colcrdWaybillWeight.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_6
        Me.colcrdWaybillWeight.Name = "colcrdWaybillWeight"
        '
        'layoutViewField_LayoutViewColumn1_6
        '
        Me.layoutViewField_LayoutViewColumn1_6.Name = "layoutViewField_LayoutViewColumn1_6"
        '
        'colcrdWaybillWeightUnit
        '
        resources.ApplyResources(Me.colcrdWaybillWeightUnit, "colcrdWaybillWeightUnit")
        Me.colcrdWaybillWeightUnit.FieldName = "Weight_Unit"
        Me.colcrdWaybillWeightUnit.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_7
        Me.colcrdWaybillWeightUnit.Name = "colcrdWaybillWeightUnit"
        '
        'layoutViewField_LayoutViewColumn1_7
        '
        Me.layoutViewField_LayoutViewColumn1_7.Name = "layoutViewField_LayoutViewColumn1_7"
        '
        'colcrdWaybillGoodsDescription
        '
        resources.ApplyResources(Me.colcrdWaybillGoodsDescription, "colcrdWaybillGoodsDescription")
        Me.colcrdWaybillGoodsDescription.FieldName = "Description_Of_Goods"
        Me.colcrdWaybillGoodsDescription.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_8
        Me.colcrdWaybillGoodsDescription.Name = "colcrdWaybillGoodsDescription"
        '
        'layoutViewField_LayoutViewColumn1_8
        '
        Me.layoutViewField_LayoutViewColumn1_8.Name = "layoutViewField_LayoutViewColumn1_8"
        '
        'colcrdShipperReference
        '
        resources.ApplyResources(Me.colcrdShipperReference, "colcrdShipperReference")
        Me.colcrdShipperReference.FieldName = "Shpr_Ref_No"
        Me.colcrdShipperReference.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_9
        Me.colcrdShipperReference.Name = "colcrdShipperReference"
        '
        'layoutViewField_LayoutViewColumn1_9
        '
        Me.layoutViewField_LayoutViewColumn1_9.Name = "layoutViewField_LayoutViewColumn1_9"
        '
        'colcrdShipperName
        '
        resources.ApplyResources(Me.colcrdShipperName, "colcrdShipperName")
        Me.colcrdShipperName.FieldName = "Shpr_Company"
        Me.colcrdShipperName.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_10
        Me.colcrdShipperName.Name = "colcrdShipperName"
        '
        'layoutViewField_LayoutViewColumn1_10
        '
        Me.layoutViewField_LayoutViewColumn1_10.Name = "layoutViewField_LayoutViewColumn1_10"
        '
        'colcrdShipperContact
        '
        resources.ApplyResources(Me.colcrdShipperContact, "colcrdShipperContact")
        Me.colcrdShipperContact.FieldName = "Shpr_Name"
        Me.colcrdShipperContact.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_11
        Me.colcrdShipperContact.Name = "colcrdShipperContact"
        '
        'layoutViewField_LayoutViewColumn1_11
        '
        Me.layoutViewField_LayoutViewColumn1_11.Name = "layoutViewField_LayoutViewColumn1_11"
        '
        'colcrdShipperDepartment
        '
        resources.ApplyResources(Me.colcrdShipperDepartment, "colcrdShipperDepartment")
        Me.colcrdShipperDepartment.FieldName = "Shpr_Dept"
        Me.colcrdShipperDepartment.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_12
        Me.colcrdShipperDepartment.Name = "colcrdShipperDepartment"
        '
        'layoutViewField_LayoutViewColumn1_12
        '
        Me.layoutViewField_LayoutViewColumn1_12.Name = "layoutViewField_LayoutViewColumn1_12"
        '
        'colcrdShipperAddress
        '
        resources.ApplyResources(Me.colcrdShipperAddress, "colcrdShipperAddress")
        Me.colcrdShipperAddress.FieldName = "Shpr_Addr1"
        Me.colcrdShipperAddress.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_13
        Me.colcrdShipperAddress.Name = "colcrdShipperAddress"
        '
        'layoutViewField_LayoutViewColumn1_13
        '
        Me.layoutViewField_LayoutViewColumn1_13.Name = "layoutViewField_LayoutViewColumn1_13"
        '
        'colcrdShipperCity
        '
        resources.ApplyResources(Me.colcrdShipperCity, "colcrdShipperCity")
        Me.colcrdShipperCity.FieldName = "Shpr_City"
        Me.colcrdShipperCity.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_14
        Me.colcrdShipperCity.Name = "colcrdShipperCity"
        '
        'layoutViewField_LayoutViewColumn1_14
        '
        Me.layoutViewField_LayoutViewColumn1_14.Name = "layoutViewField_LayoutViewColumn1_14"
        '
        'colcrdShipperState
        '
        resources.ApplyResources(Me.colcrdShipperState, "colcrdShipperState")
        Me.colcrdShipperState.FieldName = "Shpr_State"
        Me.colcrdShipperState.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_15
        Me.colcrdShipperState.Name = "colcrdShipperState"
        '
        'layoutViewField_LayoutViewColumn1_15
        '
        Me.layoutViewField_LayoutViewColumn1_15.Name = "layoutViewField_LayoutViewColumn1_15"
        '
        'colcrdShipperPostCode
        '
        resources.ApplyResources(Me.colcrdShipperPostCode, "colcrdShipperPostCode")
        Me.colcrdShipperPostCode.FieldName = "Shpr_Zip"
        Me.colcrdShipperPostCode.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_16
        Me.colcrdShipperPostCode.Name = "colcrdShipperPostCode"
        '
        'layoutViewField_LayoutViewColumn1_16
        '
        Me.layoutViewField_LayoutViewColumn1_16.Name = "layoutViewField_LayoutViewColumn1_16"
        '
        'colcrdShipperCountry
        '
        resources.ApplyResources(Me.colcrdShipperCountry, "colcrdShipperCountry")
        Me.colcrdShipperCountry.FieldName = "Shpr_Country"
        Me.colcrdShipperCountry.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_17
        Me.colcrdShipperCountry.Name = "colcrdShipperCountry"
        '
        'layoutViewField_LayoutViewColumn1_17
        '
        Me.layoutViewField_LayoutViewColumn1_17.Name = "layoutViewField_LayoutViewColumn1_17"
        '
        'colcrdShipperPhone1
        '
        resources.ApplyResources(Me.colcrdShipperPhone1, "colcrdShipperPhone1")
        Me.colcrdShipperPhone1.FieldName = "Shpr_Phone1"
        Me.colcrdShipperPhone1.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_18
        Me.colcrdShipperPhone1.Name = "colcrdShipperPhone1"
        '
        'layoutViewField_LayoutViewColumn1_18
        '
        Me.layoutViewField_LayoutViewColumn1_18.Name = "layoutViewField_LayoutViewColumn1_18"
        '
        'colcrdRecipientReference
        '
        resources.ApplyResources(Me.colcrdRecipientReference, "colcrdRecipientReference")
        Me.colcrdRecipientReference.FieldName = "Rcpt_Ref"
        Me.colcrdRecipientReference.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_19
        Me.colcrdRecipientReference.Name = "colcrdRecipientReference"
        '
        'layoutViewField_LayoutViewColumn1_19
        '
        Me.layoutViewField_LayoutViewColumn1_19.Name = "layoutViewField_LayoutViewColumn1_19"
        '
        'colcrdRecipientName
        '
        resources.ApplyResources(Me.colcrdRecipientName, "colcrdRecipientName")
        Me.colcrdRecipientName.FieldName = "Rcpt_Name"
        Me.colcrdRecipientName.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_20
        Me.colcrdRecipientName.Name = "colcrdRecipientName"
        '
        'layoutViewField_LayoutViewColumn1_20
        '
        Me.layoutViewField_LayoutViewColumn1_20.Name = "layoutViewField_LayoutViewColumn1_20"
        '
        'colcrdRecipientContact
        '
        resources.ApplyResources(Me.colcrdRecipientContact, "colcrdRecipientContact")
        Me.colcrdRecipientContact.FieldName = "Rcpt_Co_Dept"
        Me.colcrdRecipientContact.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_21
        Me.colcrdRecipientContact.Name = "colcrdRecipientContact"
        '
        'layoutViewField_LayoutViewColumn1_21
        '
        Me.layoutViewField_LayoutViewColumn1_21.Name = "layoutViewField_LayoutViewColumn1_21"
        '
        'colcrdRecipientAddress
        '
        resources.ApplyResources(Me.colcrdRecipientAddress, "colcrdRecipientAddress")
        Me.colcrdRecipientAddress.FieldName = "Rcpt_Addr1"
        Me.colcrdRecipientAddress.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_22
        Me.colcrdRecipientAddress.Name = "colcrdRecipientAddress"
        '
        'layoutViewField_LayoutViewColumn1_22
        '
        Me.layoutViewField_LayoutViewColumn1_22.Name = "layoutViewField_LayoutViewColumn1_22"
        '
        'colcrdRecipientCity
        '
        resources.ApplyResources(Me.colcrdRecipientCity, "colcrdRecipientCity")
        Me.colcrdRecipientCity.FieldName = "Rcpt_City"
        Me.colcrdRecipientCity.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_23
        Me.colcrdRecipientCity.Name = "colcrdRecipientCity"
        '
        'layoutViewField_LayoutViewColumn1_23
        '
        Me.layoutViewField_LayoutViewColumn1_23.Name = "layoutViewField_LayoutViewColumn1_23"
        '
        'colcrdRecipientState
        '
        resources.ApplyResources(Me.colcrdRecipientState, "colcrdRecipientState")
        Me.colcrdRecipientState.FieldName = "Rcpt_State"
        Me.colcrdRecipientState.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_24
        Me.colcrdRecipientState.Name = "colcrdRecipientState"
        '
        'layoutViewField_LayoutViewColumn1_24
        '
        Me.layoutViewField_LayoutViewColumn1_24.Name = "layoutViewField_LayoutViewColumn1_24"
        '
        'colcrdRecipientPostCode
        '
        resources.ApplyResources(Me.colcrdRecipientPostCode, "colcrdRecipientPostCode")
        Me.colcrdRecipientPostCode.FieldName = "Rcpt_Zip"
        Me.colcrdRecipientPostCode.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_25
        Me.colcrdRecipientPostCode.Name = "colcrdRecipientPostCode"
        '
        'layoutViewField_LayoutViewColumn1_25
        '
        Me.layoutViewField_LayoutViewColumn1_25.Name = "layoutViewField_LayoutViewColumn1_25"
        '
        'colcrdRecipientCountry
        '
        resources.ApplyResources(Me.colcrdRecipientCountry, "colcrdRecipientCountry")
        Me.colcrdRecipientCountry.FieldName = "Rcpt_Country"
        Me.colcrdRecipientCountry.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_26
        Me.colcrdRecipientCountry.Name = "colcrdRecipientCountry"
        '
        'layoutViewField_LayoutViewColumn1_26
        '
        Me.layoutViewField_LayoutViewColumn1_26.Name = "layoutViewField_LayoutViewColumn1_26"
        '
        'colcrdRecipientPhone
        '
        resources.ApplyResources(Me.colcrdRecipientPhone, "colcrdRecipientPhone")
        Me.colcrdRecipientPhone.FieldName = "Rcpt_Phone1"
        Me.colcrdRecipientPhone.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_27
        Me.colcrdRecipientPhone.Name = "colcrdRecipientPhone"
        '
        'layoutViewField_LayoutViewColumn1_27
        '
        Me.layoutViewField_LayoutViewColumn1_27.Name = "layoutViewField_LayoutViewColumn1_27"
        '
        'colcrdRecipientShortCode
        '
        resources.ApplyResources(Me.colcrdRecipientShortCode, "colcrdRecipientShortCode")
        Me.colcrdRecipientShortCode.FieldName = "ShortCode"
        Me.colcrdRecipientShortCode.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_28
        Me.colcrdRecipientShortCode.Name = "colcrdRecipientShortCode"
        '
        'layoutViewField_LayoutViewColumn1_28
        '
        Me.layoutViewField_LayoutViewColumn1_28.Name = "layoutViewField_LayoutViewColumn1_28"
        Me.layoutViewField_LayoutViewColumn1_28.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutViewCard1
        '
        Me.LayoutViewCard1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.item1, Me.layoutViewField_LayoutViewColumn1, Me.layoutViewField_LayoutViewColumn1_1, Me.layoutViewField_LayoutViewColumn1_2, Me.layoutViewField_LayoutViewColumn1_3, Me.layoutViewField_LayoutViewColumn1_4, Me.layoutViewField_LayoutViewColumn1_5, Me.layoutViewField_LayoutViewColumn1_6, Me.layoutViewField_LayoutViewColumn1_7, Me.layoutViewField_LayoutViewColumn1_8, Me.item2, Me.item3, Me.layoutViewField_LayoutViewColumn1_9, Me.layoutViewField_LayoutViewColumn1_10, Me.layoutViewField_LayoutViewColumn1_11, Me.layoutViewField_LayoutViewColumn1_12, Me.layoutViewField_LayoutViewColumn1_13, Me.layoutViewField_LayoutViewColumn1_14, Me.layoutViewField_LayoutViewColumn1_15, Me.layoutViewField_LayoutViewColumn1_16, Me.layoutViewField_LayoutViewColumn1_17, Me.layoutViewField_LayoutViewColumn1_18, Me.item4, Me.item5, Me.layoutViewField_LayoutViewColumn1_19, Me.layoutViewField_LayoutViewColumn1_20, Me.layoutViewField_LayoutViewColumn1_21, Me.layoutViewField_LayoutViewColumn1_22, Me.layoutViewField_LayoutViewColumn1_23, Me.layoutViewField_LayoutViewColumn1_24, Me.layoutViewField_LayoutViewColumn1_25, Me.layoutViewField_LayoutViewColumn1_26, Me.layoutViewField_LayoutViewColumn1_27, Me.layoutViewField_LayoutViewColumn1_28})
        Me.LayoutViewCard1.Name = "LayoutViewCard1"
        resources.ApplyResources(Me.LayoutViewCard1, "LayoutViewCard1")
        '
        'item1
        '
        resources.ApplyResources(Me.item1, "item1")
        Me.item1.Name = "item1"
        '
        'item2
        '
        Me.item2.Name = "item2"
        '
        'item3
        '
        resources.ApplyResources(Me.item3, "item3")
        Me.item3.Name = "item3"
        '
        'item4
        '
        Me.item4.Name = "item4"
        '
        'item5
        '
        resources.ApplyResources(Me.item5, "item5")
        Me.item5.Name = "item5"
        '
        'tpAddressBook
        '
        Me.tpAddressBook.Controls.Add(Me.pnlAddressBook)
        resources.ApplyResources(Me.tpAddressBook, "tpAddressBook")
        Me.tpAddressBook.Name = "tpAddressBook"
        Me.tpAddressBook.UseVisualStyleBackColor = True
        '
        'pnlAddressBook
        '
        Me.pnlAddressBook.Controls.Add(Me.grdAddressBook)
        resources.ApplyResources(Me.pnlAddressBook, "pnlAddressBook")
        Me.pnlAddressBook.Name = "pnlAddressBook"
        '
        'grdAddressBook
        '
        resources.ApplyResources(Me.grdAddressBook, "grdAddressBook")
        Me.grdAddressBook.MainView = Me.grdvAddressBook
        Me.grdAddressBook.Name = "grdAddressBook"
        Me.grdAddressBook.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemImageEdit1})
        Me.grdAddressBook.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvAddressBook})
        '
        'grdvAddressBook
        '
        Me.grdvAddressBook.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colReference, Me.colCompanyName, Me.colDepartmentName, Me.colContactName, Me.colAccountNumber, Me.colAddress, Me.colCity, Me.colState, Me.colPostCode, Me.colCountryName, Me.colCompanyTelephone, Me.colContactTelephone, Me.colContactEmail, Me.colCompanyFax, Me.colEmail, Me.colContactTitle, Me.colContactMobile, Me.colContactExt, Me.colCompanyRef})
        Me.grdvAddressBook.GridControl = Me.grdAddressBook
        Me.grdvAddressBook.Name = "grdvAddressBook"
        Me.grdvAddressBook.OptionsBehavior.Editable = False
        Me.grdvAddressBook.OptionsSelection.MultiSelect = True
        Me.grdvAddressBook.OptionsView.ColumnAutoWidth = False
        '
        'colReference
        '
        resources.ApplyResources(Me.colReference, "colReference")
        Me.colReference.FieldName = "Reference"
        Me.colReference.Name = "colReference"
        '
        'colCompanyName
        '
        resources.ApplyResources(Me.colCompanyName, "colCompanyName")
        Me.colCompanyName.FieldName = "CompanyName"
        Me.colCompanyName.Name = "colCompanyName"
        '
        'colDepartmentName
        '
        resources.ApplyResources(Me.colDepartmentName, "colDepartmentName")
        Me.colDepartmentName.FieldName = "DepartmentName"
        Me.colDepartmentName.Name = "colDepartmentName"
        '
        'colContactName
        '
        resources.ApplyResources(Me.colContactName, "colContactName")
        Me.colContactName.FieldName = "ContactName"
        Me.colContactName.Name = "colContactName"
        '
        'colAccountNumber
        '
        resources.ApplyResources(Me.colAccountNumber, "colAccountNumber")
        Me.colAccountNumber.FieldName = "AccountNumber"
        Me.colAccountNumber.Name = "colAccountNumber"
        '
        'colAddress
        '
        resources.ApplyResources(Me.colAddress, "colAddress")
        Me.colAddress.FieldName = "Address"
        Me.colAddress.Name = "colAddress"
        '
        'colCity
        '
        resources.ApplyResources(Me.colCity, "colCity")
        Me.colCity.FieldName = "City"
        Me.colCity.Name = "colCity"
        '
        'colState
        '
        resources.ApplyResources(Me.colState, "colState")
        Me.colState.FieldName = "State"
        Me.colState.Name = "colState"
        '
        'colPostCode
        '
        resources.ApplyResources(Me.colPostCode, "colPostCode")
        Me.colPostCode.FieldName = "PostCode"
        Me.colPostCode.Name = "colPostCode"
        '
        'colCountryName
        '
        resources.ApplyResources(Me.colCountryName, "colCountryName")
        Me.colCountryName.FieldName = "Country_Name"
        Me.colCountryName.Name = "colCountryName"
        '
        'colCompanyTelephone
        '
        resources.ApplyResources(Me.colCompanyTelephone, "colCompanyTelephone")
        Me.colCompanyTelephone.FieldName = "Telephone"
        Me.colCompanyTelephone.Name = "colCompanyTelephone"
        '
        'colContactTelephone
        '
        resources.ApplyResources(Me.colContactTelephone, "colContactTelephone")
        Me.colContactTelephone.FieldName = "ContactPhone"
        Me.colContactTelephone.Name = "colContactTelephone"
        '
        'colContactEmail
        '
        resources.ApplyResources(Me.colContactEmail, "colContactEmail")
        Me.colContactEmail.FieldName = "ContactEmail"
        Me.colContactEmail.Name = "colContactEmail"
        '
        'colCompanyFax
        '
        resources.ApplyResources(Me.colCompanyFax, "colCompanyFax")
        Me.colCompanyFax.FieldName = "Fax"
        Me.colCompanyFax.Name = "colCompanyFax"
        '
        'colEmail
        '
        resources.ApplyResources(Me.colEmail, "colEmail")
        Me.colEmail.FieldName = "Email"
        Me.colEmail.Name = "colEmail"
        '
        'colContactTitle
        '
        resources.ApplyResources(Me.colContactTitle, "colContactTitle")
        Me.colContactTitle.FieldName = "ContactTitle"
        Me.colContactTitle.Name = "colContactTitle"
        '
        'colContactMobile
        '
        resources.ApplyResources(Me.colContactMobile, "colContactMobile")
        Me.colContactMobile.FieldName = "ContactMobile"
        Me.colContactMobile.Name = "colContactMobile"
        '
        'colContactExt
        '
        resources.ApplyResources(Me.colContactExt, "colContactExt")
        Me.colContactExt.FieldName = "ContactPhoneExt"
        Me.colContactExt.Name = "colContactExt"
        '
        'colCompanyRef
        '
        resources.ApplyResources(Me.colCompanyRef, "colCompanyRef")
        Me.colCompanyRef.FieldName = "ID"
        Me.colCompanyRef.Name = "colCompanyRef"
        '
        'RepositoryItemImageEdit1
        '
        resources.ApplyResources(Me.RepositoryItemImageEdit1, "RepositoryItemImageEdit1")
        Me.RepositoryItemImageEdit1.Name = "RepositoryItemImageEdit1"
        '
        'tbTracking
        '
        Me.tbTracking.Controls.Add(Me.pnlTrackingServices)
        resources.ApplyResources(Me.tbTracking, "tbTracking")
        Me.tbTracking.Name = "tbTracking"
        Me.tbTracking.UseVisualStyleBackColor = True
        '
        'pnlTrackingServices
        '
        Me.pnlTrackingServices.Controls.Add(Me.SplitContainer1)
        resources.ApplyResources(Me.pnlTrackingServices, "pnlTrackingServices")
        Me.pnlTrackingServices.Name = "pnlTrackingServices"
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.NavBarControl1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.SplitterDistance = 260
        '
        'NavBarControl1
        '
        Me.NavBarControl1.Controls.Add(Me.NavBarGroupControlContainer1)
        Me.NavBarControl1.Controls.Add(Me.NavBarGroupControlContainer2)
        Me.NavBarControl1.Controls.Add(Me.NavBarGroupControlContainer3)
        resources.ApplyResources(Me.NavBarControl1, "NavBarControl1")
        Me.NavBarControl1.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.nvgShipmentNumber, Me.nvgReference, Me.nvgDate})
        Me.NavBarControl1.Name = "NavBarControl1"
        '
        'nvgShipmentNumber
        '
        resources.ApplyResources(Me.nvgShipmentNumber, "NavBarGroup1")
        Me.nvgShipmentNumber.ControlContainer = Me.NavBarGroupControlContainer1
        Me.nvgShipmentNumber.Expanded = True
        Me.nvgShipmentNumber.GroupClientHeight = 40
        Me.nvgShipmentNumber.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.nvgShipmentNumber.Name = "nvgShipmentNumber"
        '
        'nvgReference
        '
        resources.ApplyResources(Me.nvgReference, "NavBarGroup2")
        Me.nvgReference.ControlContainer = Me.NavBarGroupControlContainer2
        Me.nvgReference.Expanded = True
        Me.nvgReference.GroupClientHeight = 40
        Me.nvgReference.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.nvgReference.Name = "nvgReference"
        '
        'nvgDate
        '
        resources.ApplyResources(Me.nvgDate, "NavBarGroup3")
        Me.nvgDate.ControlContainer = Me.NavBarGroupControlContainer3
        Me.nvgDate.Expanded = True
        Me.nvgDate.GroupClientHeight = 100
        Me.nvgDate.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.nvgDate.Name = "nvgDate"
        '
        'NavBarGroupControlContainer1
        '
        Me.NavBarGroupControlContainer1.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.NavBarGroupControlContainer1, "NavBarGroupControlContainer1")
        Me.NavBarGroupControlContainer1.Name = "NavBarGroupControlContainer1"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.txtTrackWaybill, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnAddQ1, 1, 0)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'txtTrackWaybill
        '
        resources.ApplyResources(Me.txtTrackWaybill, "txtTrackWaybill")
        Me.txtTrackWaybill.Name = "txtTrackWaybill"
        '
        'btnAddQ1
        '
        resources.ApplyResources(Me.btnAddQ1, "btnAddQ1")
        Me.btnAddQ1.Name = "btnAddQ1"
        '
        'NavBarGroupControlContainer2
        '
        Me.NavBarGroupControlContainer2.Controls.Add(Me.tlpTrackByReference)
        resources.ApplyResources(Me.NavBarGroupControlContainer2, "NavBarGroupControlContainer2")
        Me.NavBarGroupControlContainer2.Name = "NavBarGroupControlContainer2"
        '
        'tlpTrackByReference
        '
        Me.tlpTrackByReference.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTrackByReference.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.tlpTrackByReference.Controls.Add(Me.txtTrackReference, 0, 0)
        Me.tlpTrackByReference.Controls.Add(Me.btnAddQ2, 1, 0)
        Me.tlpTrackByReference.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        resources.ApplyResources(Me.tlpTrackByReference, "tlpTrackByReference")
        Me.tlpTrackByReference.Name = "tlpTrackByReference"
        '
        'txtTrackReference
        '
        resources.ApplyResources(Me.txtTrackReference, "txtTrackReference")
        Me.txtTrackReference.Name = "txtTrackReference"
        '
        'btnAddQ2
        '
        resources.ApplyResources(Me.btnAddQ2, "btnAddQ2")
        Me.btnAddQ2.Name = "btnAddQ2"
        '
        'NavBarGroupControlContainer3
        '
        Me.NavBarGroupControlContainer3.Controls.Add(Me.tlpTrackByDate)
        resources.ApplyResources(Me.NavBarGroupControlContainer3, "NavBarGroupControlContainer3")
        Me.NavBarGroupControlContainer3.Name = "NavBarGroupControlContainer3"
        '
        'tlpTrackByDate
        '
        Me.tlpTrackByDate.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTrackByDate.Controls.Add(Me.tlpTrackFromDate, 0, 0)
        Me.tlpTrackByDate.Controls.Add(Me.tlpTrackToDate, 0, 1)
        Me.tlpTrackByDate.Controls.Add(Me.btnDateRangeTrack, 0, 2)
        Me.tlpTrackByDate.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpTrackByDate.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpTrackByDate.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        resources.ApplyResources(Me.tlpTrackByDate, "tlpTrackByDate")
        Me.tlpTrackByDate.Name = "tlpTrackByDate"
        '
        'tlpTrackFromDate
        '
        Me.tlpTrackFromDate.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.tlpTrackFromDate.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTrackFromDate.Controls.Add(Me.Label21, 0, 0)
        Me.tlpTrackFromDate.Controls.Add(Me.dtpFrom, 1, 0)
        Me.tlpTrackFromDate.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        resources.ApplyResources(Me.tlpTrackFromDate, "tlpTrackFromDate")
        Me.tlpTrackFromDate.Name = "tlpTrackFromDate"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'dtpFrom
        '
        resources.ApplyResources(Me.dtpFrom, "dtpFrom")
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        '
        'tlpTrackToDate
        '
        Me.tlpTrackToDate.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.tlpTrackToDate.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTrackToDate.Controls.Add(Me.Label22, 0, 0)
        Me.tlpTrackToDate.Controls.Add(Me.dtpTo, 1, 0)
        Me.tlpTrackToDate.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        resources.ApplyResources(Me.tlpTrackToDate, "tlpTrackToDate")
        Me.tlpTrackToDate.Name = "tlpTrackToDate"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'dtpTo
        '
        resources.ApplyResources(Me.dtpTo, "dtpTo")
        Me.dtpTo.Name = "dtpTo"
        Me.dtpTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        '
        'btnDateRangeTrack
        '
        resources.ApplyResources(Me.btnDateRangeTrack, "btnDateRangeTrack")
        Me.btnDateRangeTrack.Name = "btnDateRangeTrack"
        '
        'SplitContainer2
        '
        resources.ApplyResources(Me.SplitContainer2, "SplitContainer2")
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.grdTrackingRequests)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.grdTrackingResults)
        Me.SplitContainer2.SplitterDistance = 180
        '
        'grdTrackingRequests
        '
        resources.ApplyResources(Me.grdTrackingRequests, "grdTrackingRequests")
        Me.grdTrackingRequests.MainView = Me.grdvTrackingRequests
        Me.grdTrackingRequests.Name = "grdTrackingRequests"
        Me.grdTrackingRequests.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvTrackingRequests})
        '
        'grdvTrackingRequests
        '
        Me.grdvTrackingRequests.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colTrackingType, Me.colTrackingParameters})
        Me.grdvTrackingRequests.GridControl = Me.grdTrackingRequests
        Me.grdvTrackingRequests.Name = "grdvTrackingRequests"
        Me.grdvTrackingRequests.OptionsBehavior.Editable = False
        '
        'colTrackingType
        '
        resources.ApplyResources(Me.colTrackingType, "colTrackingType")
        Me.colTrackingType.FieldName = "Type"
        Me.colTrackingType.Name = "colTrackingType"
        '
        'colTrackingParameters
        '
        resources.ApplyResources(Me.colTrackingParameters, "colTrackingParameters")
        Me.colTrackingParameters.FieldName = "Parameters"
        Me.colTrackingParameters.Name = "colTrackingParameters"
        '
        'grdTrackingResults
        '
        resources.ApplyResources(Me.grdTrackingResults, "grdTrackingResults")
        Me.grdTrackingResults.MainView = Me.grdvTrackingResults
        Me.grdTrackingResults.Name = "grdTrackingResults"
        Me.grdTrackingResults.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemHyperLinkEdit1})
        Me.grdTrackingResults.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvTrackingResults})
        '
        'grdvTrackingResults
        '
        Me.grdvTrackingResults.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colWaybillNo, Me.colWaybillRef, Me.colShipDate, Me.colPieces, Me.colShipmentStatus, Me.colUpdateStatus, Me.colUpdateLocation, Me.colUpdateDateTime})
        Me.grdvTrackingResults.GridControl = Me.grdTrackingResults
        Me.grdvTrackingResults.Name = "grdvTrackingResults"
        Me.grdvTrackingResults.OptionsBehavior.Editable = False
        '
        'colWaybillNo
        '
        resources.ApplyResources(Me.colWaybillNo, "colWaybillNo")
        Me.colWaybillNo.ColumnEdit = Me.RepositoryItemHyperLinkEdit1
        Me.colWaybillNo.FieldName = "WaybillNo"
        Me.colWaybillNo.Name = "colWaybillNo"
        '
        'colWaybillRef
        '
        resources.ApplyResources(Me.colWaybillRef, "colWaybillRef")
        Me.colWaybillRef.FieldName = "WaybillRef"
        Me.colWaybillRef.Name = "colWaybillRef"
        '
        'colShipDate
        '
        resources.ApplyResources(Me.colShipDate, "colShipDate")
        Me.colShipDate.FieldName = "ShipDate"
        Me.colShipDate.Name = "colShipDate"
        '
        'colPieces
        '
        resources.ApplyResources(Me.colPieces, "colPieces")
        Me.colPieces.FieldName = "Pieces"
        Me.colPieces.Name = "colPieces"
        '
        'colShipmentStatus
        '
        resources.ApplyResources(Me.colShipmentStatus, "colShipmentStatus")
        Me.colShipmentStatus.FieldName = "ShipmentStatus"
        Me.colShipmentStatus.Name = "colShipmentStatus"
        '
        'colUpdateStatus
        '
        resources.ApplyResources(Me.colUpdateStatus, "colUpdateStatus")
        Me.colUpdateStatus.FieldName = "UpdateComment"
        Me.colUpdateStatus.Name = "colUpdateStatus"
        '
        'colUpdateLocation
        '
        resources.ApplyResources(Me.colUpdateLocation, "colUpdateLocation")
        Me.colUpdateLocation.FieldName = "UpdateLocation"
        Me.colUpdateLocation.Name = "colUpdateLocation"
        '
        'colUpdateDateTime
        '
        resources.ApplyResources(Me.colUpdateDateTime, "colUpdateDateTime")
        Me.colUpdateDateTime.DisplayFormat.FormatString = "g"
        Me.colUpdateDateTime.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colUpdateDateTime.FieldName = "UpdateDateTime"
        Me.colUpdateDateTime.Name = "colUpdateDateTime"
        '
        'RepositoryItemHyperLinkEdit1
        '
        resources.ApplyResources(Me.RepositoryItemHyperLinkEdit1, "RepositoryItemHyperLinkEdit1")
        Me.RepositoryItemHyperLinkEdit1.Name = "RepositoryItemHyperLinkEdit1"
        '
        'tpPickups
        '
        Me.tpPickups.Controls.Add(Me.pnlPickupServices)
        resources.ApplyResources(Me.tpPickups, "tpPickups")
        Me.tpPickups.Name = "tpPickups"
        Me.tpPickups.UseVisualStyleBackColor = True
        '
        'pnlPickupServices
        '
        Me.pnlPickupServices.Controls.Add(Me.grdPickups)
        resources.ApplyResources(Me.pnlPickupServices, "pnlPickupServices")
        Me.pnlPickupServices.Name = "pnlPickupServices"
        '
        'grdPickups
        '
        resources.ApplyResources(Me.grdPickups, "grdPickups")
        Me.grdPickups.MainView = Me.grdvPickups
        Me.grdPickups.Name = "grdPickups"
        Me.grdPickups.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvPickups})
        '
        'grdvPickups
        '
        Me.grdvPickups.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colCollection_Reference, Me.colPickup_Date, Me.colPickup_Time, Me.colClosure_Time, Me.colPickup_Company, Me.colPickupContact, Me.colPickup_Address1, Me.colPickup_City, Me.colPickupArea, Me.colPickup_Phone, Me.colStatus, Me.colTS})
        Me.grdvPickups.GridControl = Me.grdPickups
        Me.grdvPickups.Name = "grdvPickups"
        Me.grdvPickups.OptionsBehavior.Editable = False
        Me.grdvPickups.OptionsSelection.MultiSelect = True
        '
        'colCollection_Reference
        '
        resources.ApplyResources(Me.colCollection_Reference, "colCollection_Reference")
        Me.colCollection_Reference.FieldName = "Collection_Reference"
        Me.colCollection_Reference.Name = "colCollection_Reference"
        '
        'colPickup_Date
        '
        resources.ApplyResources(Me.colPickup_Date, "colPickup_Date")
        Me.colPickup_Date.FieldName = "Pickup_Date"
        Me.colPickup_Date.Name = "colPickup_Date"
        '
        'colPickup_Time
        '
        resources.ApplyResources(Me.colPickup_Time, "colPickup_Time")
        Me.colPickup_Time.DisplayFormat.FormatString = "t"
        Me.colPickup_Time.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colPickup_Time.FieldName = "Pickup_Time"
        Me.colPickup_Time.Name = "colPickup_Time"
        '
        'colClosure_Time
        '
        resources.ApplyResources(Me.colClosure_Time, "colClosure_Time")
        Me.colClosure_Time.DisplayFormat.FormatString = "t"
        Me.colClosure_Time.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colClosure_Time.FieldName = "Closure_Time"
        Me.colClosure_Time.Name = "colClosure_Time"
        '
        'colPickup_Company
        '
        resources.ApplyResources(Me.colPickup_Company, "colPickup_Company")
        Me.colPickup_Company.FieldName = "Pickup_Company"
        Me.colPickup_Company.Name = "colPickup_Company"
        '
        'colPickupContact
        '
        resources.ApplyResources(Me.colPickupContact, "colPickupContact")
        Me.colPickupContact.FieldName = "Pickup_Contact"
        Me.colPickupContact.Name = "colPickupContact"
        '
        'colPickup_Address1
        '
        resources.ApplyResources(Me.colPickup_Address1, "colPickup_Address1")
        Me.colPickup_Address1.FieldName = "Pickup_Address1"
        Me.colPickup_Address1.Name = "colPickup_Address1"
        '
        'colPickup_City
        '
        resources.ApplyResources(Me.colPickup_City, "colPickup_City")
        Me.colPickup_City.FieldName = "Pickup_City"
        Me.colPickup_City.Name = "colPickup_City"
        '
        'colPickupArea
        '
        resources.ApplyResources(Me.colPickupArea, "colPickupArea")
        Me.colPickupArea.FieldName = "Pickup_Area"
        Me.colPickupArea.Name = "colPickupArea"
        '
        'colPickup_Phone
        '
        resources.ApplyResources(Me.colPickup_Phone, "colPickup_Phone")
        Me.colPickup_Phone.FieldName = "Pickup_Phone"
        Me.colPickup_Phone.Name = "colPickup_Phone"
        '
        'colStatus
        '
        resources.ApplyResources(Me.colStatus, "colStatus")
        Me.colStatus.FieldName = "Status"
        Me.colStatus.Name = "colStatus"
        '
        'colTS
        '
        resources.ApplyResources(Me.colTS, "colTS")
        Me.colTS.FieldName = "Ts"
        Me.colTS.Name = "colTS"
        '
        'frmMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcMain)
        Me.Name = "frmMain"
        Me.Ribbon = Me.rcMain
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.rcMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.appmnuMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.beiAddressBookSearchByEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.beiAddressBookSearchForEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.beiShipmentEntryCommodityValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.beiShipmentEntryWeightValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.beiShipmentEntryCopiesValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.beiShipmentLogSearchByEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.beiShipmentLogSearchForEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.beiShipmentLogPeriodEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.beiShipmentLogPeriodFromDateEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.beiShipmentLogPeriodToDateEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.tcMain.ResumeLayout(False)
        Me.tpHome.ResumeLayout(False)
        Me.pnlHome.ResumeLayout(False)
        CType(Me.gcHomeQuickLinks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHomeQuickLinks.ResumeLayout(False)
        Me.gcHomeQuickLinks.PerformLayout()
        Me.tlpHomeQuickLinks.ResumeLayout(False)
        Me.tlpHomeQuickLinks.PerformLayout()
        CType(Me.pbNewShipment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbImportShipments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbNewPickup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbManifest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcHomeShipmentsTracking, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHomeShipmentsTracking.ResumeLayout(False)
        Me.gcHomeShipmentsTracking.PerformLayout()
        Me.tlpShipmentTrackingHome.ResumeLayout(False)
        Me.tlpShipmentTrackingHome.PerformLayout()
        CType(Me.gcHomeNews, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHomeNews.ResumeLayout(False)
        Me.gcHomeNews.PerformLayout()
        Me.tlpHomeNews.ResumeLayout(False)
        Me.tlpHomeNews.PerformLayout()
        CType(Me.picNews1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNews2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNews3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNews4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNews5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcHomeStayConnected, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHomeStayConnected.ResumeLayout(False)
        Me.gcHomeStayConnected.PerformLayout()
        Me.tlpHomeStayConnected.ResumeLayout(False)
        Me.tlpHomeStayConnected.PerformLayout()
        CType(Me.pbRSS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbFacebook, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbTwitter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbQuadetro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcHomeAccountInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHomeAccountInformation.ResumeLayout(False)
        Me.gcHomeAccountInformation.PerformLayout()
        Me.tlpHomeAccountInformation.ResumeLayout(False)
        Me.tlpHomeAccountInformation.PerformLayout()
        CType(Me.gcHomeSystemStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHomeSystemStatus.ResumeLayout(False)
        Me.gcHomeSystemStatus.PerformLayout()
        Me.tlpHomeSystemStatus.ResumeLayout(False)
        Me.tlpHomeSystemStatus.PerformLayout()
        Me.tpShipmentEntry.ResumeLayout(False)
        Me.pnlShipmentEntry.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        CType(Me.NavBarControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdShipmentEntry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvShipmentEntry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemPictureEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemImageEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpShipmentLog.ResumeLayout(False)
        Me.pnlShipmentLog.ResumeLayout(False)
        CType(Me.grdShipmentLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvShipmentLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemPictureEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemHyperLinkEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repositoryItemMemoEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.crdvShipmentLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpAddressBook.ResumeLayout(False)
        Me.pnlAddressBook.ResumeLayout(False)
        CType(Me.grdAddressBook, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvAddressBook, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemImageEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbTracking.ResumeLayout(False)
        Me.pnlTrackingServices.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.NavBarControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavBarControl1.ResumeLayout(False)
        Me.NavBarGroupControlContainer1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.NavBarGroupControlContainer2.ResumeLayout(False)
        Me.tlpTrackByReference.ResumeLayout(False)
        Me.tlpTrackByReference.PerformLayout()
        Me.NavBarGroupControlContainer3.ResumeLayout(False)
        Me.tlpTrackByDate.ResumeLayout(False)
        Me.tlpTrackFromDate.ResumeLayout(False)
        Me.tlpTrackFromDate.PerformLayout()
        Me.tlpTrackToDate.ResumeLayout(False)
        Me.tlpTrackToDate.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.grdTrackingRequests, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvTrackingRequests, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdTrackingResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvTrackingResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemHyperLinkEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpPickups.ResumeLayout(False)
        Me.pnlPickupServices.ResumeLayout(False)
        CType(Me.grdPickups, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvPickups, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
