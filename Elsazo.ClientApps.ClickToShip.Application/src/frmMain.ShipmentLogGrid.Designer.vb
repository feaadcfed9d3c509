Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Imports Elsazo.ClientApps.Lib.Utilities

Partial Public Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents grdvShipmentLog As GridView
    Private WithEvents colLogAdditionalServices As GridColumn
    Private WithEvents colLogShipmentNumber As GridColumn
    Private WithEvents colLogShipmentReference As GridColumn
    Private WithEvents colLogOrgCode As GridColumn
    Private WithEvents colLogDest As GridColumn
    Private WithEvents colLogShippingAccount As GridColumn
    Private WithEvents colLogShpr_Name As GridColumn
    Private WithEvents colLogReceiverContact As GridColumn
    Private WithEvents colLogReceiverName As GridColumn
    Private WithEvents colLogReceiverAdd As GridColumn
    Private WithEvents colLogReceiverCity As GridColumn
    Private WithEvents colLogReceiverState As GridColumn
    Private WithEvents colLogReceiverZip As GridColumn
    Private WithEvents colLogReceiverCountry As GridColumn
    Private WithEvents colLogManifestName As GridColumn
    Private WithEvents colLogCustomsCur As GridColumn
    Private WithEvents colLogCustomsValue As GridColumn
    Private WithEvents colLogDescOfGoods As GridColumn
    Private WithEvents colLogPcs As GridColumn
    Private WithEvents colLogWgt As GridColumn
    Private WithEvents colLogWeightUnit As GridColumn
    Private WithEvents colLogSentBy As GridColumn
    Private WithEvents colLogServiceName As GridColumn
    Private WithEvents colLogProductGroupName As GridColumn
    Private WithEvents colLogDate As GridColumn
    Private WithEvents colLogLastStatus As GridColumn
    Private WithEvents colLogUpdateLocation As GridColumn
    Private WithEvents colLogUpdateDate As GridColumn
    Private WithEvents colLogUpdatePcs As GridColumn
    Private WithEvents colLogDeliveredTo As GridColumn
    Private WithEvents colLogShipperCompany As GridColumn
    Private WithEvents colLogRcptReference As GridColumn
    Private WithEvents colLogShipperRef As GridColumn
    Private WithEvents colLogManifest As GridColumn
    Private WithEvents colLogRcpt_Acct_No As GridColumn
    Private WithEvents colLogRcptAddress2 As GridColumn
    Private WithEvents colLogRcptAddress3 As GridColumn
    Private WithEvents colLogRcptPhone As GridColumn
    Private WithEvents colLogRcptPhone2 As GridColumn
    Private WithEvents colLogRcptFax As GridColumn
    Private WithEvents colLogRcptEmail As GridColumn
    Private WithEvents colLogChargeableWeight As GridColumn
    Private WithEvents colLogShipmentVolume As GridColumn
    Private WithEvents colLogVolumeUnit As GridColumn
    Private WithEvents colLogPaymentMethod As GridColumn
    Private WithEvents colLogShipperDepartment As GridColumn
    Private WithEvents colLogShipperAddress1 As GridColumn
    Private WithEvents colLogShipperAddress2 As GridColumn
    Private WithEvents colLogShipperAddress3 As GridColumn
    Private WithEvents colLogShipperCity As GridColumn
    Private WithEvents colLogShipperState As GridColumn
    Private WithEvents colLogShipperCountry As GridColumn
    Private WithEvents colLogShipperZipCode As GridColumn
    Private WithEvents colLogShipperPhone As GridColumn
    Private WithEvents colLogShipperPhone2 As GridColumn
    Private WithEvents colLogShipperFax As GridColumn
    Private WithEvents colLogShipperEmail As GridColumn
    Private WithEvents colLogComments As GridColumn
    Private WithEvents colLogDiscount As GridColumn
    Private WithEvents colLogTax As GridColumn
    Private WithEvents colLogCodValue As GridColumn
    Private WithEvents colLogCodCurrency As GridColumn
    Private WithEvents colLogPrinted As GridColumn
    Private WithEvents colLogDimensions As GridColumn
    Private WithEvents colLogReceiverLookupReference As GridColumn

    Private WithEvents colLogAccountEntity As GridColumn
    Private WithEvents colLogThirdPartyAccountNumber As GridColumn
    Private WithEvents colLogAccountCountryCode As GridColumn

End Class
