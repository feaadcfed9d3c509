Partial Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents bbiSettingsApplicationSettings As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSettingsShipmentDefaults As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSettingsPickupDefaults As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSettingsCommoditiesShipperRefrences As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSettingsConnections As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSettingsRefreshStock As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSettingsAccounts As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSettingsManageSecurity As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSettingsRegistration As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSettingsChangeDBPath As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSettingsDBBackup As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSettingsDBRestore As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSettingsDBCompact As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSettingsSystemInformation As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpSettings As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgSettings As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgAccountsSecurity As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgSettingsDatabase As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAddressBookSearch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiHomeWhatsNew As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents appmnuMain As DevExpress.XtraBars.Ribbon.ApplicationMenu
    Friend WithEvents bbiAppMenuNewShipment As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAppMenuNewAddressBook As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAppMenuNewPickup As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAppMenuExit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents grdTrackingRequests As DevExpress.XtraGrid.GridControl
    Friend WithEvents bbiShipmentEntryScanToPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiShipmentEntryPrintInvoices As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSettingsScanToPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiShipmentEntryShowColumnChooser As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiShipmentLogShowColumnChooser As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddressBookShowColumnChooser As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPickupsShowColumnChooser As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiViewStockRanges As DevExpress.XtraBars.BarButtonItem
End Class
