Partial Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents bgwPendingShipmentsRecords As System.ComponentModel.BackgroundWorker
    Friend WithEvents bbiShipmentEntryNew As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiShipmentEntryEdit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiShipmentEntryDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiShipmentEntryDuplicate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiShipmentEntryPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiShipmentEntryPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiShipmentEntryPickup As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents beiShipmentEntryCommodityValue As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents beiShipmentEntryWeightValue As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents beiShipmentEntryCopiesValue As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents bbiShipmentEntryImportData As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiShipmentEntryExportData As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgShipmentEntryImportExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiShipmentEntryManifest As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgShipmentEntryManifesting As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiShipmentEntryManifestToFile As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiShipmentEntryCommercialInvoice As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiShipmentEntryPriceShipment As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiShipmentEntryRefresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiShipmentEntrySelectAll As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiShipmentEntryCalculateRate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bgwManifestedShipmentsRecords As System.ComponentModel.BackgroundWorker
    Friend WithEvents rpShipmentLog As DevExpress.XtraBars.Ribbon.RibbonPage
    Private WithEvents dlfMain As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents bbiQuickAccessNewShipment As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiQuickAccessImportData As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiQuickAccessNewPickup As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiQuickAccessEndOfDayManifest As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiShipmentLogViews As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pnlShipmentLog As System.Windows.Forms.Panel
    Private WithEvents grdShipmentLog As DevExpress.XtraGrid.GridControl
    Private WithEvents crdvShipmentLog As DevExpress.XtraGrid.Views.Layout.LayoutView
    Private WithEvents repositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private WithEvents RepositoryItemPictureEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
    Private WithEvents RepositoryItemHyperLinkEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Private WithEvents repositoryItemMemoEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
End Class
