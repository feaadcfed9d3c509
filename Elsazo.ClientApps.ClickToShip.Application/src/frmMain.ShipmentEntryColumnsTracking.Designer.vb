Imports DevExpress.XtraBars.Ribbon
Imports System.Windows.Forms
Imports Elsazo.ClientApps.ClickToShip.ClickToShipDBs
Imports Elsazo.ClientApps.Lib.Framework
Imports System.Threading.Thread
Imports Elsazo.ClientApps.Lib.ODBC
Imports Elsazo.Helpers.Net.ExtensionMethods
Imports DevExpress.XtraPrinting


Imports VistaDB
Imports VistaDB.DDA

Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports Elsazo.ClientApps.ClickToShip.BusinessLogic
Imports DevExpress.XtraGrid.Columns
Imports Elsazo.ClientApps.Lib.ClickToShipLib
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraNavBar

Partial Public Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents colShprRef As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colRcptRef As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colRcpt_Acct_No As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colRcptAddress2 As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colRcptAddress3 As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colRcptPhone2 As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colRcptFax As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colRcptEmail As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colChargeableWeight As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colShipmentVolume As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colVolumeUnit As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colPaymentMethod As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colShipperDepartment As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colShipperAddress1 As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colShipperAddress2 As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colShipperAddress3 As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colShipperCity As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colShipperState As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colShipperCountry As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colShipperZipCode As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colShipperPhone As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colShipperPhone2 As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colShipperFax As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colShipperEmail As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colComments As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colDiscount As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colTax As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colCodValue As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colCodCurrency As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colPrinted As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colDimensions As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colReceiverLookupReference As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colAccountEntity As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colThirdPartyAccountNumber As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colAccountCountryCode As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colShipmentDate As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colCreatedByShipmentEntry As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colModifiedByShipmentEntry As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents RepositoryItemImageEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemImageEdit
    Private WithEvents NavBarControl2 As DevExpress.XtraNavBar.NavBarControl
    Private WithEvents tpShipmentLog As System.Windows.Forms.TabPage
    Private WithEvents tbTracking As System.Windows.Forms.TabPage
    Private WithEvents pnlTrackingServices As System.Windows.Forms.Panel
    Private WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Private WithEvents NavBarControl1 As DevExpress.XtraNavBar.NavBarControl
    Private WithEvents nvgShipmentNumber As DevExpress.XtraNavBar.NavBarGroup
    Private WithEvents NavBarGroupControlContainer1 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Private WithEvents NavBarGroupControlContainer2 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Private WithEvents txtTrackReference As System.Windows.Forms.TextBox
    Private WithEvents NavBarGroupControlContainer3 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Private WithEvents Label21 As System.Windows.Forms.Label
    Private WithEvents Label22 As System.Windows.Forms.Label
    Private WithEvents dtpFrom As System.Windows.Forms.DateTimePicker
    Private WithEvents dtpTo As System.Windows.Forms.DateTimePicker
    Private WithEvents nvgReference As DevExpress.XtraNavBar.NavBarGroup
    Private WithEvents nvgDate As DevExpress.XtraNavBar.NavBarGroup
    Private WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents grdvTrackingRequests As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents colTrackingType As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colTrackingParameters As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents grdTrackingResults As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdvTrackingResults As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents colWaybillNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemHyperLinkEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Private WithEvents colWaybillRef As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colPieces As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colShipDate As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colShipmentStatus As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colUpdateStatus As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colUpdateLocation As DevExpress.XtraGrid.Columns.GridColumn
End Class
