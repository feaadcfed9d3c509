Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraGrid.Views.Grid


Partial Public Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Pickups"

    Private WithEvents colUpdateDateTime As DevExpress.XtraGrid.Columns.GridColumn

    Private WithEvents tpPickups As TabPage
    Private WithEvents pnlPickupServices As Panel
    Private WithEvents grdPickups As DevExpress.XtraGrid.GridControl
    Private WithEvents grdvPickups As GridView

    Private WithEvents colCollection_Reference As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colPickup_Company As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colPickupContact As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colPickup_Address1 As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colPickup_City As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colPickup_Phone As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colPickup_Date As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colPickup_Time As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colClosure_Time As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colPickupArea As DevExpress.XtraGrid.Columns.GridColumn

    Private WithEvents colTS As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colStatus As DevExpress.XtraGrid.Columns.GridColumn
#End Region ' Pickups

    Friend WithEvents bbiHomeQuickTour As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgHomeOtherServices As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiHomeCheckForUpgrades As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiHomeRateCalculator As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiHomeRefresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiHomeChangePassword As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiSkins As DevExpress.XtraBars.BarSubItem
    Friend WithEvents rpAddressBook As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents bsiLoggedInUserName As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents bbiAddressBookNew As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddressBookEdit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddressBookDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgAddressBookEditingTools As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAddressBookImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgAddressBookImportExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAddressBookExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddressBookShipToSelected As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddressBookRefreshView As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgAddressBookSearch As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents beiAddressBookSearchBy As DevExpress.XtraBars.BarEditItem
    Friend WithEvents beiAddressBookSearchByEdit As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents beiAddressBookSearchFor As DevExpress.XtraBars.BarEditItem
    Friend WithEvents beiAddressBookSearchForEdit As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents bbiAddressBookClearSearch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddressBookBackup As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddressBookRestore As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svdMain As System.Windows.Forms.SaveFileDialog
    Friend WithEvents rpShipmentEntry As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgShipmentEntryEditingTools As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bgwAddressBookRecords As System.ComponentModel.BackgroundWorker
End Class
