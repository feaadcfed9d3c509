Imports Elsazo.ClientApps.ClickToShip.Lib
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors.Repository

Partial Class ShipmentEntryForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents btnCommercialInvoice As DevExpress.XtraBars.BarButtonItem
    Private WithEvents btnDelete As DevExpress.XtraBars.BarButtonItem
    Private WithEvents bbiNew As DevExpress.XtraBars.BarButtonItem
    Private WithEvents rpgPrinting As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Private WithEvents rpgOtherServices As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Private WithEvents BarCheckItem1 As DevExpress.XtraBars.BarCheckItem
    Private WithEvents BarCheckItem2 As DevExpress.XtraBars.BarCheckItem
    Private WithEvents BarCheckItem3 As DevExpress.XtraBars.BarCheckItem
    Private WithEvents BarCheckItem4 As DevExpress.XtraBars.BarCheckItem
    Private WithEvents ctlShprNotShip As DevExpress.XtraBars.BarEditItem
    Private WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private WithEvents ctlShprNotDel As DevExpress.XtraBars.BarEditItem
    Private WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private WithEvents ctlRcvrNotShip As DevExpress.XtraBars.BarEditItem
    Private WithEvents RepositoryItemCheckEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private WithEvents ctlRcvrNotDel As DevExpress.XtraBars.BarEditItem
    Private WithEvents RepositoryItemCheckEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private WithEvents BarStaticItem2 As DevExpress.XtraBars.BarStaticItem
    Private WithEvents BarStaticItem3 As DevExpress.XtraBars.BarStaticItem
    Private WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private WithEvents txtWaybillNo As DevExpress.XtraBars.BarStaticItem
    Private WithEvents BarLinkContainerItem1 As DevExpress.XtraBars.BarLinkContainerItem
    Private WithEvents BarSubItem1 As DevExpress.XtraBars.BarSubItem
    Private WithEvents BarStaticItem7 As DevExpress.XtraBars.BarStaticItem
    Private WithEvents BarStaticItem5 As DevExpress.XtraBars.BarStaticItem
    Private WithEvents BarStaticItem6 As DevExpress.XtraBars.BarStaticItem
    Private WithEvents BarStaticItem4 As DevExpress.XtraBars.BarStaticItem
    Private WithEvents BarSubItem2 As DevExpress.XtraBars.BarSubItem
    Private WithEvents BarButtonGroup1 As DevExpress.XtraBars.BarButtonGroup
    Private WithEvents btnSaveAndNew As DevExpress.XtraBars.BarButtonItem
    Private WithEvents btnSaveAndClose As DevExpress.XtraBars.BarButtonItem
    Private WithEvents btnSave As DevExpress.XtraBars.BarButtonItem
    Private WithEvents RepositoryItemCheckEdit5 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private WithEvents BarButtonGroup2 As DevExpress.XtraBars.BarButtonGroup
    Private WithEvents btnNext As DevExpress.XtraBars.BarButtonItem
    Private WithEvents btnPrev As DevExpress.XtraBars.BarButtonItem
    Private WithEvents btnSaveShipper As DevExpress.XtraBars.BarCheckItem
    Private WithEvents btnSaveReceiver As DevExpress.XtraBars.BarCheckItem
    Private WithEvents btnRatesCalculator As DevExpress.XtraBars.BarButtonItem
    Private WithEvents txtPrice As DevExpress.XtraBars.BarStaticItem
    Private WithEvents gcBillingAccount As DevExpress.XtraEditors.GroupControl
    Private WithEvents gcShipmentInformation As DevExpress.XtraEditors.GroupControl
    Private WithEvents gcReceiverDetails As DevExpress.XtraEditors.GroupControl
    Private WithEvents gcShipperDetails As DevExpress.XtraEditors.GroupControl
    Private WithEvents btnValidationError As DevExpress.XtraBars.BarButtonItem
    Public WithEvents txtShieldAmount As TextBox
    Private WithEvents lblIOSS As Label
    Private WithEvents _txtShprInfo_IOSS As TextBox
    Friend WithEvents chk_SaveShipper As CheckBox
    Friend WithEvents llReference2 As LinkLabel
    Friend WithEvents cmbShipperReferences2 As ComboBox
    Friend WithEvents lblReceiverEORI As Label
    Friend WithEvents lblShipperEORI As Label
    Private WithEvents _txtShprInfo_EORI As TextBox
    Private WithEvents _txtCnsgnInfo_EORI As TextBox
    Friend WithEvents lblShortCode As Label
    Friend WithEvents txtShortCode As TextBox
End Class
