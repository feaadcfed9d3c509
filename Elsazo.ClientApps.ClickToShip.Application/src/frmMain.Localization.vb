' Applies text and layout values from the form's embedded resources to the main ribbon form's
' controls, using the current UI culture. The one method builds a resource manager for the frmMain
' type and sets the caption from a formatted build message. It then goes through the navigation
' groups, grids, views, columns, ribbon items, pages, groups, tab pages, panels and labels,
' applying the entries stored under each control's key. After all resources are applied, it calls
' the paired load and bind routines for the search and period editors and fills system
' information. Last, it calls the ribbon page-changed handler directly so that page-dependent
' state matches the page that is currently selected.
#Region " Imports "

Imports System.ComponentModel

Imports Elsazo.ClientApps.ClickToShip.Exceptions
Imports Elsazo.Helpers.Net

Imports DevExpress.Spreadsheet
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Paint
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars.Ribbon.Gallery
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.UserDesigner
Imports DevExpress.XtraTab
Imports Elsazo.ClientApps.ClickToShip.Helpers
Imports Elsazo.ClientApps.ClickToShip.Entities
Imports Elsazo.ClientApps.Lib
Imports Elsazo.Lib.Framework

#End Region

Partial Public Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region " Forms Localization "

    ''' <summary>
    ''' Every field named here must already exist, because ApplyResources throws
    ''' ArgumentNullException when it is given Nothing. The method touches controls, so it has to
    ''' run on the thread that created the form. A repeated call assigns the same resource values
    ''' again, and the load, bind, fill and page-changed calls at the end also run again each time.
    ''' </summary>
    Private Sub LocalizeMainForm()
        ' Lookups use the manifest resources named after the frmMain type: the form's .resx and
        ' any satellite assemblies for it. No culture is passed to ApplyResources, so each lookup
        ' uses the thread's CurrentUICulture, and that culture must be set before this method runs
        ' to get another language. Values are merged from the invariant culture up to the specific
        ' one. With CurrentUICulture set to fr-CA, an entry in fr-CA wins over one in fr, and an
        ' entry in fr wins over the invariant .resx.
        Dim rec As New ComponentResourceManager(GetType(frmMain))

        ' Form Caption
        Me.Text = String.Format(ResourcesHelper.ClickToShipBuildMessage, 6048)

        'SplitContainer1 Settings
        rec.ApplyResources(Me.SplitContainer1, "SplitContainer1")

        'NavBarControl1 Settings
        rec.ApplyResources(Me.NavBarControl1, "NavBarControl1")
        ' This field, nvgShipmentNumber, is read under the key NavBarGroup1 rather than its own
        ' name. The key is matched as a plain string prefix of the resource entry names, so
        ' renaming the field in code does not change which entries it reads. The same group is
        ' applied again in the Content region under nvgShipmentNumber. For any property stored
        ' under both keys, that later call decides the final value.
        rec.ApplyResources(Me.nvgShipmentNumber, "NavBarGroup1")
        ' ApplyResources sets properties only on the object it is given, never on that object's
        ' child controls. That is why each group container, and each editor inside it, needs its
        ' own call. A control added to a container without its own line here keeps the values it
        ' was given when it was created.
        rec.ApplyResources(Me.NavBarGroupControlContainer1, "NavBarGroupControlContainer1")
        ' If no entry for a key exists in any culture, the object is left unchanged and no error
        ' is raised. A misspelt key therefore fails silently, and the button keeps the text it
        ' already had.
        rec.ApplyResources(Me.btnAddQ1, "btnAddQ1")
        ' If a Text value is stored under this editor's key, applying it replaces whatever the
        ' user has typed. Calling this method again while the form is in use can therefore reset
        ' the tracking input boxes.
        rec.ApplyResources(Me.txtTrackWaybill, "txtTrackWaybill")
        rec.ApplyResources(Me.NavBarGroupControlContainer2, "NavBarGroupControlContainer2")
        rec.ApplyResources(Me.btnAddQ2, "btnAddQ2")
        ' This follows the same pattern as the waybill pair just above: button first, then its
        ' text box, each read under its own key. Order within the pair does not matter, because
        ' neither call touches the other control.
        rec.ApplyResources(Me.txtTrackReference, "txtTrackReference")
        rec.ApplyResources(Me.NavBarGroupControlContainer3, "NavBarGroupControlContainer3")
        ' The two labels in the date-range container get their own calls; applying the container
        ' above did not reach them.
        rec.ApplyResources(Me.Label21, "Label21")
        rec.ApplyResources(Me.Label22, "Label22")
        ' The date editors receive only the properties stored under their keys. Their current
        ' dates change only if a value for that property is present in the resources.
        rec.ApplyResources(Me.dtpFrom, "dtpFrom")
        rec.ApplyResources(Me.btnDateRangeTrack, "btnDateRangeTrack")
        rec.ApplyResources(Me.dtpTo, "dtpTo")
        ' As with the first group, nvgReference and nvgDate are read here under numbered keys and
        ' again in the Content region under their own names. The second reading takes precedence
        ' wherever both keys store the same property.
        rec.ApplyResources(Me.nvgReference, "NavBarGroup2")
        rec.ApplyResources(Me.nvgDate, "NavBarGroup3")

        ' SplitContainer2 Settings
        rec.ApplyResources(Me.SplitContainer2, "SplitContainer2")

        'Tracking Request Grid
        rec.ApplyResources(Me.grdTrackingRequests, "grdTrackingRequests")

        'Tracking Request Grid View
        rec.ApplyResources(Me.grdvTrackingRequests, "grdvTrackingRequests")
        ' Columns are separate objects from the view applied on the line above. Applying the view
        ' does not reach its columns, so every column that should be translated needs a line like
        ' this one.
        rec.ApplyResources(Me.colTrackingType, "colTrackingType")
        ' The tracking-request view has only these two columns in this method. Any column added to
        ' that view in the designer would keep its creation-time values unless a matching line is
        ' added here.
        rec.ApplyResources(Me.colTrackingParameters, "colTrackingParameters")

        'Tracking Results Grid
        rec.ApplyResources(Me.grdTrackingResults, "grdTrackingResults")

        'Tracking Results Grid View
        rec.ApplyResources(Me.grdvTrackingResults, "grdvTrackingResults")
        ' This begins the results view's columns. Each call reads only that column's key, so the
        ' order of these lines has no effect on the outcome.
        rec.ApplyResources(Me.colWaybillNo, "colWaybillNo")
        ' A repository item holds editor settings that a grid can share between several columns.
        ' Values applied here therefore reach every column that uses this item, not only the
        ' waybill number column next to it.
        rec.ApplyResources(Me.RepositoryItemHyperLinkEdit1, "RepositoryItemHyperLinkEdit1")
        rec.ApplyResources(Me.colWaybillRef, "colWaybillRef")
        rec.ApplyResources(Me.colPieces, "colPieces")
        rec.ApplyResources(Me.colShipDate, "colShipDate")
        rec.ApplyResources(Me.colShipmentStatus, "colShipmentStatus")
        ' The three update columns are applied one by one because ApplyResources never spreads
        ' values between sibling objects, even when their keys look alike.
        rec.ApplyResources(Me.colUpdateStatus, "colUpdateStatus")
        rec.ApplyResources(Me.colUpdateLocation, "colUpdateLocation")
        rec.ApplyResources(Me.colUpdateDateTime, "colUpdateDateTime")

        'RibbonControl
        rec.ApplyResources(Me.rcMain, "rcMain")

        'AppMenu
        rec.ApplyResources(Me.bbiAppMenuNewAddressBook, "bbiAppMenuNewAddressBook")
        ' The application menu items are applied individually. Their captions come only from their
        ' own keys and are never copied from the similarly named ribbon items below.
        rec.ApplyResources(Me.bbiAppMenuNewShipment, "bbiAppMenuNewShipment")
        rec.ApplyResources(Me.bbiAppMenuNewPickup, "bbiAppMenuNewPickup")
        rec.ApplyResources(Me.bbiAppMenuExit, "bbiAppMenuExit")

        'Bar Items
        rec.ApplyResources(Me.bbiHomeQuickTour, "bbiHomeQuickTour")
        ' Bar items are applied in an order that does not affect the result. Each call changes
        ' only the properties of the one item it is given, and no item in this block is applied
        ' twice.
        rec.ApplyResources(Me.bbiHomeSOS, "bbiHomeSOS")
        rec.ApplyResources(Me.bbiHomeCheckForUpgrades, "bbiHomeCheckForUpgrades")
        rec.ApplyResources(Me.bbiHomeRateCalculator, "bbiHomeRateCalculator")
        rec.ApplyResources(Me.bbiHomeRefresh, "bbiHomeRefresh")
        rec.ApplyResources(Me.bbiHomeChangePassword, "bbiHomeChangePassword")
        rec.ApplyResources(Me.bbiAddressBookNew, "bbiAddressBookNew")
        rec.ApplyResources(Me.bbiAddressBookEdit, "bbiAddressBookEdit")
        rec.ApplyResources(Me.bbiAddressBookDelete, "bbiAddressBookDelete")
        rec.ApplyResources(Me.bbiAddressBookImport, "bbiAddressBookImport")
        rec.ApplyResources(Me.bbiAddressBookExport, "bbiAddressBookExport")
        rec.ApplyResources(Me.bbiAddressBookShipToSelected, "bbiAddressBookShipToSelected")
        rec.ApplyResources(Me.bbiAddressBookRefreshView, "bbiAddressBookRefreshView")
        ' The search-by entry is a pair of separate objects, each read under its own key: the
        ' ribbon item beiAddressBookSearchBy and the object in beiAddressBookSearchByEdit.
        ' Dropping either line would leave that object with its creation-time values.
        rec.ApplyResources(Me.beiAddressBookSearchBy, "beiAddressBookSearchBy")
        rec.ApplyResources(Me.beiAddressBookSearchByEdit, "beiAddressBookSearchByEdit")
        ' The search-for pair is handled the same way as search-by. These editors are localized
        ' before the LoadAddressBookSearchByFields and BindAddressBookSearchByFields calls at the
        ' end of the method, so those routines work with the already localized objects.
        rec.ApplyResources(Me.beiAddressBookSearchFor, "beiAddressBookSearchFor")
        rec.ApplyResources(Me.beiAddressBookSearchForEdit, "beiAddressBookSearchForEdit")
        rec.ApplyResources(Me.bbiAddressBookClearSearch, "bbiAddressBookClearSearch")
        rec.ApplyResources(Me.bbiAddressBookBackup, "bbiAddressBookBackup")
        rec.ApplyResources(Me.bbiAddressBookRestore, "bbiAddressBookRestore")
        rec.ApplyResources(Me.bbiShipmentEntryNew, "bbiShipmentEntryNew")
        rec.ApplyResources(Me.bbiShipmentEntryEdit, "bbiShipmentEntryEdit")
        rec.ApplyResources(Me.bbiShipmentEntryDelete, "bbiShipmentEntryDelete")
        rec.ApplyResources(Me.bbiShipmentEntryDuplicate, "bbiShipmentEntryDuplicate")
        rec.ApplyResources(Me.bbiShipmentEntryPrint, "bbiShipmentEntryPrint")
        rec.ApplyResources(Me.bbiShipmentEntryPreview, "bbiShipmentEntryPreview")
        rec.ApplyResources(Me.bbiShipmentEntryPickup, "bbiShipmentEntryPickup")
        rec.ApplyResources(Me.bbiShipmentEntryImportData, "bbiShipmentEntryImportData")
        rec.ApplyResources(Me.bbiShipmentEntryExportData, "bbiShipmentEntryExportData")
        rec.ApplyResources(Me.bbiShipmentEntryManifest, "bbiShipmentEntryManifest")
        rec.ApplyResources(Me.bbiShipmentEntryManifestToFile, "bbiShipmentEntryManifestToFile")
        rec.ApplyResources(Me.bbiShipmentEntryCommercialInvoice, "bbiShipmentEntryCommercialInvoice")
        rec.ApplyResources(Me.bbiShipmentEntryPriceShipment, "bbiShipmentEntryPriceShipment")
        rec.ApplyResources(Me.bbiShipmentEntryRefresh, "bbiShipmentEntryRefresh")
        rec.ApplyResources(Me.bbiShipmentEntrySelectAll, "bbiShipmentEntrySelectAll")
        rec.ApplyResources(Me.bbiShipmentEntryCalculateRate, "bbiShipmentEntryCalculateRate")
        ' The quick-access items are held in their own fields, apart from the shipment entry items
        ' with similar names. Each needs its own key, even where the text shown would be the same.
        rec.ApplyResources(Me.bbiQuickAccessNewShipment, "bbiQuickAccessNewShipment")
        rec.ApplyResources(Me.bbiQuickAccessImportData, "bbiQuickAccessImportData")
        rec.ApplyResources(Me.bbiQuickAccessNewPickup, "bbiQuickAccessNewPickup")
        rec.ApplyResources(Me.bbiQuickAccessEndOfDayManifest, "bbiQuickAccessEndOfDayManifest")
        rec.ApplyResources(Me.bbiShipmentLogViews, "bbiShipmentLogViews")
        rec.ApplyResources(Me.bbiShipmentLogTrack, "bbiShipmentLogTrack")
        rec.ApplyResources(Me.bbiShipmentLogPreviewWaybill, "bbiShipmentLogPreviewWaybill")
        rec.ApplyResources(Me.bbiShipmentLogPreviewManifest, "bbiShipmentLogPreviewManifest")
        rec.ApplyResources(Me.bbiShipmentLogCommercialInvoice, "bbiShipmentLogCommercialInvoice")
        rec.ApplyResources(Me.bbiShipmentLogPrintList, "bbiShipmentLogPrintList")
        rec.ApplyResources(Me.bbiShipmentLogExport, "bbiShipmentLogExport")
        rec.ApplyResources(Me.bbiShipmentLogRefreshView, "bbiShipmentLogRefreshView")
        ' The shipment log search-by and search-for pairs mirror the address book ones. They are
        ' localized before LoadShipmentLogSearchByFields and BindShipmentLogSearchByFields run at
        ' the end of the method.
        rec.ApplyResources(Me.beiShipmentLogSearchBy, "beiShipmentLogSearchBy")
        rec.ApplyResources(Me.beiShipmentLogSearchByEdit, "beiShipmentLogSearchByEdit")
        rec.ApplyResources(Me.beiShipmentLogSearchFor, "beiShipmentLogSearchFor")
        rec.ApplyResources(Me.beiShipmentLogSearchForEdit, "beiShipmentLogSearchForEdit")
        ' The period item and the from and to date items each come as an item plus a matching Edit
        ' object, giving six calls in all. All six are applied before LoadShipmentLogPeriodFields
        ' and BindShipmentLogPeriodFields run.
        rec.ApplyResources(Me.beiShipmentLogPeriod, "beiShipmentLogPeriod")
        rec.ApplyResources(Me.beiShipmentLogPeriodEdit, "beiShipmentLogPeriodEdit")
        rec.ApplyResources(Me.beiShipmentLogPeriodFromDate, "beiShipmentLogPeriodFromDate")
        rec.ApplyResources(Me.beiShipmentLogPeriodFromDateEdit, "beiShipmentLogPeriodFromDateEdit")
        rec.ApplyResources(Me.beiShipmentLogPeriodToDate, "beiShipmentLogPeriodToDate")
        rec.ApplyResources(Me.beiShipmentLogPeriodToDateEdit, "beiShipmentLogPeriodToDateEdit")
        rec.ApplyResources(Me.bbiShipmentLogSearch, "bbiShipmentLogSearch")
        rec.ApplyResources(Me.bbiShipmentLogClearSearch, "bbiShipmentLogClearSearch")
        rec.ApplyResources(Me.bbiTrackingStart, "bbiTrackingStart")
        rec.ApplyResources(Me.bbiTrackingRemoveEntry, "bbiTrackingRemoveEntry")
        rec.ApplyResources(Me.bbiTrackingExport, "bbiTrackingExport")
        rec.ApplyResources(Me.bbiPickupsCreate, "bbiPickupsCreate")
        rec.ApplyResources(Me.bbiPickupsCancel, "bbiPickupsCancel")
        rec.ApplyResources(Me.bbiPickupsRecordsExport, "bbiPickupsRecordsExport")
        rec.ApplyResources(Me.bbiPickupsCurrentViewRefresh, "bbiPickupsCurrentViewRefresh")
        rec.ApplyResources(Me.bbiSettingsApplicationSettings, "bbiSettingsApplicationSettings")
        rec.ApplyResources(Me.bbiSettingsShipmentDefaults, "bbiSettingsShipmentDefaults")
        rec.ApplyResources(Me.bbiSettingsPickupDefaults, "bbiSettingsPickupDefaults")
        ' Lookups compare these keys character for character, spelling included. The key has to
        ' keep matching the resource entry names exactly, whatever the field is called.
        rec.ApplyResources(Me.bbiSettingsCommoditiesShipperRefrences, "bbiSettingsCommoditiesShipperRefrences")
        rec.ApplyResources(Me.bbiSettingsConnections, "bbiSettingsConnections")
        rec.ApplyResources(Me.bbiSettingsRefreshStock, "bbiSettingsRefreshStock")
        rec.ApplyResources(Me.bbiSettingsAccounts, "bbiSettingsAccounts")
        rec.ApplyResources(Me.bbiSettingsManageSecurity, "bbiSettingsManageSecurity")
        rec.ApplyResources(Me.bbiSettingsRegistration, "bbiSettingsRegistration")
        rec.ApplyResources(Me.bbiSettingsChangeDBPath, "bbiSettingsChangeDBPath")
        rec.ApplyResources(Me.bbiSettingsDBBackup, "bbiSettingsDBBackup")
        rec.ApplyResources(Me.bbiSettingsDBRestore, "bbiSettingsDBRestore")
        rec.ApplyResources(Me.bbiSettingsDBCompact, "bbiSettingsDBCompact")
        rec.ApplyResources(Me.bbiSettingsSystemInformation, "bbiSettingsSystemInformation")
        rec.ApplyResources(Me.bbiAddressBookSearch, "bbiAddressBookSearch")
        rec.ApplyResources(Me.bbiHomeWhatsNew, "bbiHomeWhatsNew")
        rec.ApplyResources(Me.bbiShipmentEntryScanToPrint, "bbiShipmentEntryScanToPrint")
        ' Adding a new ribbon item to the form also requires a line here. Without one, the item
        ' keeps its creation-time caption when the culture changes.
        rec.ApplyResources(Me.bbiShipmentEntryPrintInvoices, "bbiShipmentEntryPrintInvoices")
        rec.ApplyResources(Me.bbiSettingsScanToPrint, "bbiSettingsScanToPrint")
        rec.ApplyResources(Me.bbiShipmentEntryShowColumnChooser, "bbiShipmentEntryShowColumnChooser")
        rec.ApplyResources(Me.bbiShipmentLogShowColumnChooser, "bbiShipmentLogShowColumnChooser")
        rec.ApplyResources(Me.bbiAddressBookShowColumnChooser, "bbiAddressBookShowColumnChooser")
        rec.ApplyResources(Me.bbiPickupsShowColumnChooser, "bbiPickupsShowColumnChooser")
        rec.ApplyResources(Me.bbiViewStockRanges, "bbiViewStockRanges")
        ' This is the last bar item in the block; nothing later reads or changes these items'
        ' resource values.
        rec.ApplyResources(Me.bbiQuotations, "bbiQuotations")

        'RibbonPages
        rec.ApplyResources(Me.rpHome, "rpHome")
        ' A ribbon page and its groups are separate components. The page call covers only the
        ' page's own properties, so each group below it is applied with a call of its own.
        rec.ApplyResources(Me.rpgHomeExternalLinks, "rpgHomeExternalLinks")
        rec.ApplyResources(Me.rpgHomeOtherServices, "rpgHomeOtherServices")
        rec.ApplyResources(Me.rpAddressBook, "rpAddressBook")
        rec.ApplyResources(Me.rpgAddressBookEditingTools, "rpgAddressBookEditingTools")
        rec.ApplyResources(Me.rpgAddressBookImportExport, "rpgAddressBookImportExport")
        rec.ApplyResources(Me.rpgAddressBookSearch, "rpgAddressBookSearch")
        ' The pattern repeats for every page that follows: one call for the page, then one call
        ' per group on it. Leaving out a group's line leaves that group's caption untranslated.
        rec.ApplyResources(Me.rpShipmentEntry, "rpShipmentEntry")
        rec.ApplyResources(Me.rpgShipmentEntryEditingTools, "rpgShipmentEntryEditingTools")
        rec.ApplyResources(Me.rpgShipmentEntryImportExport, "rpgShipmentEntryImportExport")
        rec.ApplyResources(Me.rpgShipmentEntryManifesting, "rpgShipmentEntryManifesting")
        rec.ApplyResources(Me.rpShipmentLog, "rpShipmentLog")
        rec.ApplyResources(Me.rpgShipmentLogShipments, "rpgShipmentLogShipments")
        rec.ApplyResources(Me.rpgShipmentLogExport, "rpgShipmentLogExport")
        rec.ApplyResources(Me.rpgShipmentLogSearch, "rpgShipmentLogSearch")
        rec.ApplyResources(Me.rpTracking, "rpTracking")
        rec.ApplyResources(Me.rpgTracking, "rpgTracking")
        rec.ApplyResources(Me.rpgTrackingRecords, "rpgTrackingRecords")
        rec.ApplyResources(Me.rpPickups, "rpPickups")
        rec.ApplyResources(Me.rpgPickups, "rpgPickups")
        rec.ApplyResources(Me.rpgPickupRecords, "rpgPickupRecords")
        rec.ApplyResources(Me.rpSettings, "rpSettings")
        rec.ApplyResources(Me.rpgSettings, "rpgSettings")
        rec.ApplyResources(Me.rpgAccountsSecurity, "rpgAccountsSecurity")
        ' This is the last page group in the block; the three edit items follow.
        rec.ApplyResources(Me.rpgSettingsDatabase, "rpgSettingsDatabase")

        'RibbonText
        rec.ApplyResources(Me.beiShipmentEntryCommodityValue, "beiShipmentEntryCommodityValue")
        ' These edit items are applied after the pages. ApplyResources changes only the object
        ' passed to it, so their place in the sequence makes no difference here.
        rec.ApplyResources(Me.beiShipmentEntryWeightValue, "beiShipmentEntryWeightValue")
        ' Like the other bar edit items, these keep their current values for any property that has
        ' no stored entry under their key.
        rec.ApplyResources(Me.beiShipmentEntryCopiesValue, "beiShipmentEntryCopiesValue")

        'RibbonStatusBar
        rec.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")

        'ClientPanel
        rec.ApplyResources(Me.ClientPanel, "ClientPanel")

        'TabControl
        rec.ApplyResources(Me.tcMain, "tcMain")

#Region " Home Tab "

        'tpHome
        rec.ApplyResources(Me.tpHome, "tpHome")

        'pnlHome
        rec.ApplyResources(Me.pnlHome, "pnlHome")

        'gcHomeNews
        rec.ApplyResources(Me.gcHomeNews, "gcHomeNews")

        'tlpHomeNews
        rec.ApplyResources(Me.tlpHomeNews, "tlpHomeNews")

        'picNews5
        rec.ApplyResources(Me.picNews5, "picNews5")


        'picNews4
        rec.ApplyResources(Me.picNews4, "picNews4")


        'picNews3
        rec.ApplyResources(Me.picNews3, "picNews3")


        'picNews2
        rec.ApplyResources(Me.picNews2, "picNews2")


        'picNews1
        rec.ApplyResources(Me.picNews1, "picNews1")


        'gcHomeStayConnected
        rec.ApplyResources(Me.gcHomeStayConnected, "gcHomeStayConnected")

        'tlpHomeStayConnected
        rec.ApplyResources(Me.tlpHomeStayConnected, "tlpHomeStayConnected")

        'lnkStayConnectedRSS
        rec.ApplyResources(Me.lnkStayConnectedRSS, "lnkStayConnectedRSS")

        'lnkStayConnectedFacebook
        rec.ApplyResources(Me.lnkStayConnectedFacebook, "lnkStayConnectedFacebook")

        'lnkStayConnectedTwitter
        rec.ApplyResources(Me.lnkStayConnectedTwitter, "lnkStayConnectedTwitter")

        'pbQuadetro
        rec.ApplyResources(Me.pbQuadetro, "pbQuadetro")

        'pbTwitter
        rec.ApplyResources(Me.pbTwitter, "pbTwitter")

        'pbFacebook
        rec.ApplyResources(Me.pbFacebook, "pbFacebook")

        'pbRSS
        rec.ApplyResources(Me.pbRSS, "pbRSS")

        'lnkStayConnectedQuadetro
        rec.ApplyResources(Me.lnkStayConnectedQuadetro, "lnkStayConnectedQuadetro")

        'gcHomeAccountInformation
        rec.ApplyResources(Me.gcHomeAccountInformation, "gcHomeAccountInformation")

        'tlpHomeAccountInformation
        rec.ApplyResources(Me.tlpHomeAccountInformation, "tlpHomeAccountInformation")

        'lblReferenceInformationAccountInfo
        rec.ApplyResources(Me.lblReferenceInformationAccountInfo, "lblReferenceInformationAccountInfo")

        'lblReferenceInformationOfficeInfo
        rec.ApplyResources(Me.lblReferenceInformationOfficeInfo, "lblReferenceInformationOfficeInfo")

        'lblReferenceInformationSupportInfo
        rec.ApplyResources(Me.lblReferenceInformationSupportInfo, "lblReferenceInformationSupportInfo")

        'gcHomeQuickLinks
        rec.ApplyResources(Me.gcHomeQuickLinks, "gcHomeQuickLinks")

        'tlpHomeQuickLinks
        rec.ApplyResources(Me.tlpHomeQuickLinks, "tlpHomeQuickLinks")

        'lnkQuickLinksNewShipment
        rec.ApplyResources(Me.lnkQuickLinksNewShipment, "lnkQuickLinksNewShipment")

        'pbNewShipment
        rec.ApplyResources(Me.pbNewShipment, "pbNewShipment")

        'lnkQuickLinksIssueEndOfDayManifest
        rec.ApplyResources(Me.lnkQuickLinksIssueEndOfDayManifest, "lnkQuickLinksIssueEndOfDayManifest")

        'lnkQuickLinksNewPickup
        rec.ApplyResources(Me.lnkQuickLinksNewPickup, "lnkQuickLinksNewPickup")

        'pbNewPickup
        rec.ApplyResources(Me.pbNewPickup, "pbNewPickup")

        'pbImportShipments
        rec.ApplyResources(Me.pbImportShipments, "pbImportShipments")

        'pbManifest
        rec.ApplyResources(Me.pbManifest, "pbManifest")

        'lnkQuickLinksImportShipments
        rec.ApplyResources(Me.lnkQuickLinksImportShipments, "lnkQuickLinksImportShipments")

        'gcHomeShipmentsTracking
        rec.ApplyResources(Me.gcHomeShipmentsTracking, "gcHomeShipmentsTracking")

        'btnTrackShipments
        rec.ApplyResources(Me.btnTrackShipments, "btnTrackShipments")

        'txtShipmentsNumbers
        rec.ApplyResources(Me.txtShipmentsNumbers, "txtShipmentsNumbers")

        'gcHomeSystemStatus
        rec.ApplyResources(Me.gcHomeSystemStatus, "gcHomeSystemStatus")

        'tlpHomeSystemStatus
        rec.ApplyResources(Me.tlpHomeSystemStatus, "tlpHomeSystemStatus")

        'lblSysStatusPendingShipments
        rec.ApplyResources(Me.lblSysStatusPendingShipments, "lblSysStatusPendingShipments")

        'lblSysStatusTodaysManifested
        rec.ApplyResources(Me.lblSysStatusTodaysManifested, "lblSysStatusTodaysManifested")

        'lblSysStatusYesterdaysManifested
        rec.ApplyResources(Me.lblSysStatusYesterdaysManifested, "lblSysStatusYesterdaysManifested")

        'lblSysStatusInternationalStockLevel
        rec.ApplyResources(Me.lblSysStatusInternationalStockLevel, "lblSysStatusInternationalStockLevel")

        'lblSysStatusDomesticStockLevel
        rec.ApplyResources(Me.lblSysStatusDomesticStockLevel, "lblSysStatusDomesticStockLevel")

        'lblSysStatusLastCheckForUpgrades
        rec.ApplyResources(Me.lblSysStatusLastCheckForUpgrades, "lblSysStatusLastCheckForUpgrades")


#End Region

#Region " Address Book Tab "

        'tpAddressBook
        rec.ApplyResources(Me.tpAddressBook, "tpAddressBook")

        'pnlAddressBook
        rec.ApplyResources(Me.pnlAddressBook, "pnlAddressBook")

        'grdAddressBook
        rec.ApplyResources(Me.grdAddressBook, "grdAddressBook")

        'colReference
        rec.ApplyResources(Me.colReference, "colReference")

        'colAccountNumber
        rec.ApplyResources(Me.colAccountNumber, "colAccountNumber")

        'colCompanyName
        rec.ApplyResources(Me.colCompanyName, "colCompanyName")

        'colDepartmentName
        rec.ApplyResources(Me.colDepartmentName, "colDepartmentName")

        'colContactName
        rec.ApplyResources(Me.colContactName, "colContactName")

        'colAddress
        rec.ApplyResources(Me.colAddress, "colAddress")

        'colCity
        rec.ApplyResources(Me.colCity, "colCity")

        'colEmail
        rec.ApplyResources(Me.colEmail, "colEmail")

        'colCompanyFax
        rec.ApplyResources(Me.colCompanyFax, "colCompanyFax")

        'colContactTitle
        rec.ApplyResources(Me.colContactTitle, "colContactTitle")

        'colContactMobile
        rec.ApplyResources(Me.colContactMobile, "colContactMobile")

        'colContactEmail
        rec.ApplyResources(Me.colContactEmail, "colContactEmail")

        'colContactExt
        rec.ApplyResources(Me.colContactExt, "colContactExt")

        'colContactTelephone
        rec.ApplyResources(Me.colContactTelephone, "colContactTelephone")

        'colCompanyTelephone
        rec.ApplyResources(Me.colCompanyTelephone, "colCompanyTelephone")

        'colCountryName
        rec.ApplyResources(Me.colCountryName, "colCountryName")

        'colCompanyRef
        rec.ApplyResources(Me.colCompanyRef, "colCompanyRef")

        'RepositoryItemImageEdit1
        rec.ApplyResources(Me.RepositoryItemImageEdit1, "RepositoryItemImageEdit1")


#End Region

#Region " Shipment Entry Tab "

        'tpShipmentEntry
        rec.ApplyResources(Me.tpShipmentEntry, "tpShipmentEntry")

        'pnlShipmentEntry
        rec.ApplyResources(Me.pnlShipmentEntry, "pnlShipmentEntry")

        'TableLayoutPanel8
        rec.ApplyResources(Me.TableLayoutPanel8, "TableLayoutPanel8")

        'grdShipmentEntry
        rec.ApplyResources(Me.grdShipmentEntry, "grdShipmentEntry")

        'colWaybillStatus
        rec.ApplyResources(Me.colWaybillStatus, "GridColumn1")

        'colWaybill_No
        rec.ApplyResources(Me.colWaybill_No, "colWaybill_No")

        'colWaybill_Ref
        rec.ApplyResources(Me.colWaybill_Ref, "colWaybill_Ref")

        'colDestCode
        rec.ApplyResources(Me.colDestCode, "colDestCode")

        'colOriginCode
        rec.ApplyResources(Me.colOriginCode, "colOriginCode")

        'colShpr_Acct_No
        rec.ApplyResources(Me.colShpr_Acct_No, "colShpr_Acct_No")

        'colRcpt_Name
        rec.ApplyResources(Me.colRcpt_Name, "colRcpt_Name")

        'colRcptAddress
        rec.ApplyResources(Me.colRcptAddress, "colRcptAddress")

        'colRcptState
        rec.ApplyResources(Me.colRcptState, "colRcptState")

        'colRcpt_City
        rec.ApplyResources(Me.colRcpt_City, "colRcpt_City")

        'colRcptZip
        rec.ApplyResources(Me.colRcptZip, "colRcptZip")

        'colRcpt_Country
        rec.ApplyResources(Me.colRcpt_Country, "colRcpt_Country")

        'colCustomsCurrency
        rec.ApplyResources(Me.colCustomsCurrency, "colCustomsCurrency")

        'colCustoms_Value
        rec.ApplyResources(Me.colCustoms_Value, "colCustoms_Value")

        'colDescription_Of_Goods
        rec.ApplyResources(Me.colDescription_Of_Goods, "colDescription_Of_Goods")

        'colAddServices
        rec.ApplyResources(Me.colAddServices, "colAddServices")

        'colProduct
        rec.ApplyResources(Me.colProduct, "colProduct")
        'colProductGroup
        rec.ApplyResources(Me.colProductGroup, "colProductGroup")

        'colWgtUnit
        rec.ApplyResources(Me.colWgtUnit, "colWgtUnit")

        'colWeight
        rec.ApplyResources(Me.colWeight, "colWeight")

        'colNoOfPcs
        rec.ApplyResources(Me.colNoOfPcs, "colNoOfPcs")

        'colSentby_Login
        rec.ApplyResources(Me.colSentby_Login, "colSentby_Login")

        'colRcptPhone
        rec.ApplyResources(Me.colRcptPhone, "colRcptPhone")

        'colValidation_Error
        rec.ApplyResources(Me.colValidation_Error, "colValidation_Error")

        'colBatchName
        rec.ApplyResources(Me.colBatchName, "colBatchName")

        'colShprCompany
        rec.ApplyResources(Me.colShprCompany, "colShprCompany")

        'colDate
        rec.ApplyResources(Me.colDate, "colDate")

        'colTotalPrice
        rec.ApplyResources(Me.colTotalPrice, "colTotalPrice")

        'colShprName
        rec.ApplyResources(Me.colShprName, "colShprName")

        'colRcpt_Co_Name
        rec.ApplyResources(Me.colRcpt_Co_Name, "colRcpt_Co_Name")

        'colShprRef
        rec.ApplyResources(Me.colShprRef, "colShprRef")

        'colRcptRef
        rec.ApplyResources(Me.colRcptRef, "colRcptRef")

        'colRcpt_Acct_No
        rec.ApplyResources(Me.colRcpt_Acct_No, "colRcpt_Acct_No")

        'colRcptAddress2
        rec.ApplyResources(Me.colRcptAddress2, "colRcptAddress2")

        'colRcptAddress3
        rec.ApplyResources(Me.colRcptAddress3, "colRcptAddress3")

        'colRcptPhone2
        rec.ApplyResources(Me.colRcptPhone2, "colRcptPhone2")

        'colRcptFax
        rec.ApplyResources(Me.colRcptFax, "colRcptFax")

        'colRcptEmail
        rec.ApplyResources(Me.colRcptEmail, "colRcptEmail")

        'colChargeableWeight
        rec.ApplyResources(Me.colChargeableWeight, "colChargeableWeight")

        'colShipmentVolume
        rec.ApplyResources(Me.colShipmentVolume, "colShipmentVolume")

        'colVolumeUnit
        rec.ApplyResources(Me.colVolumeUnit, "colVolumeUnit")

        'colPaymentMethod
        rec.ApplyResources(Me.colPaymentMethod, "colPaymentMethod")

        'colShipperDepartment
        rec.ApplyResources(Me.colShipperDepartment, "colShipperDepartment")

        'colShipperAddress1
        rec.ApplyResources(Me.colShipperAddress1, "colShipperAddress1")

        'colShipperAddress2
        rec.ApplyResources(Me.colShipperAddress2, "colShipperAddress2")

        'colShipperAddress3
        rec.ApplyResources(Me.colShipperAddress3, "colShipperAddress3")

        'colShipperCity
        rec.ApplyResources(Me.colShipperCity, "colShipperCity")

        'colShipperState
        rec.ApplyResources(Me.colShipperState, "colShipperState")

        'colShipperCountry
        rec.ApplyResources(Me.colShipperCountry, "colShipperCountry")

        'colShipperZipCode
        rec.ApplyResources(Me.colShipperZipCode, "colShipperZipCode")

        'colShipperPhone
        rec.ApplyResources(Me.colShipperPhone, "colShipperPhone")

        'colShipperPhone2
        rec.ApplyResources(Me.colShipperPhone2, "colShipperPhone2")

        'colShipperFax
        rec.ApplyResources(Me.colShipperFax, "colShipperFax")

        'colShipperEmail
        rec.ApplyResources(Me.colShipperEmail, "colShipperEmail")

        'colComments
        rec.ApplyResources(Me.colComments, "colComments")

        'colDiscount
        rec.ApplyResources(Me.colDiscount, "colDiscount")

        'colTax
        rec.ApplyResources(Me.colTax, "colTax")

        'colCodValue
        rec.ApplyResources(Me.colCodValue, "colCodValue")

        'colCodCurrency
        rec.ApplyResources(Me.colCodCurrency, "colCodCurrency")

        'colPrinted
        rec.ApplyResources(Me.colPrinted, "colPrinted")

        'colDimensions
        rec.ApplyResources(Me.colDimensions, "colDimensions")

        'colReceiverLookupReference
        rec.ApplyResources(Me.colReceiverLookupReference, "colReceiverLookupReference")

        'colAccountEntity
        rec.ApplyResources(Me.colAccountEntity, "colAccountEntity")

        'colThirdPartyAccountNumber
        rec.ApplyResources(Me.colThirdPartyAccountNumber, "colThirdPartyAccountNumber")

        'colAccountCountryCode
        rec.ApplyResources(Me.colAccountCountryCode, "colAccountCountryCode")

        'colShipmentDate
        rec.ApplyResources(Me.colShipmentDate, "colShipmentDate")

        'colCreatedByShipmentEntry
        rec.ApplyResources(Me.colCreatedByShipmentEntry, "colCreatedByShipmentEntry")

        'colModifiedByShipmentEntry
        rec.ApplyResources(Me.colModifiedByShipmentEntry, "colModifiedByShipmentEntry")


        'RepositoryItemImageEdit2
        rec.ApplyResources(Me.RepositoryItemImageEdit2, "RepositoryItemImageEdit2")

        'NavBarControl2
        rec.ApplyResources(Me.NavBarControl2, "NavBarControl2")


#End Region

#Region " Shipment Log Tab "

        'tpShipmentLog
        rec.ApplyResources(Me.tpShipmentLog, "tpShipmentLog")

        'pnlShipmentLog
        rec.ApplyResources(Me.pnlShipmentLog, "pnlShipmentLog")

        'grdShipmentLog
        rec.ApplyResources(Me.grdShipmentLog, "grdShipmentLog")

        'colLogAdditionalServices
        rec.ApplyResources(Me.colLogAdditionalServices, "colLogAdditionalServices")

        'colLogShipmentNumber
        rec.ApplyResources(Me.colLogShipmentNumber, "colLogShipperNumber")

        'colLogShipmentReference
        rec.ApplyResources(Me.colLogShipmentReference, "colLogShipmentReference")

        'colLogOrgCode
        rec.ApplyResources(Me.colLogOrgCode, "colLogOrgCode")

        'colLogDest
        rec.ApplyResources(Me.colLogDest, "colLogDest")

        'colLogShippingAccount
        rec.ApplyResources(Me.colLogShippingAccount, "colLogShippingAccount")

        'colLogShpr_Name
        rec.ApplyResources(Me.colLogShpr_Name, "colLogShpr_Name")

        'colLogReceiverContact
        rec.ApplyResources(Me.colLogReceiverContact, "colLogReceiverContact")

        'colLogReceiverName
        rec.ApplyResources(Me.colLogReceiverName, "colLogReceiverName")

        'colLogReceiverAdd
        rec.ApplyResources(Me.colLogReceiverAdd, "colLogReceiverAdd")

        'colLogReceiverCity
        rec.ApplyResources(Me.colLogReceiverCity, "colLogReceiverCity")

        'colLogReceiverState
        rec.ApplyResources(Me.colLogReceiverState, "colLogReceiverState")

        'colLogReceiverZip
        rec.ApplyResources(Me.colLogReceiverZip, "colLogReceiverZip")

        'colLogReceiverCountry
        rec.ApplyResources(Me.colLogReceiverCountry, "colLogReceiverCountry")

        'colLogManifestName
        rec.ApplyResources(Me.colLogManifestName, "colLogManifestName")

        'colLogCustomsCur
        rec.ApplyResources(Me.colLogCustomsCur, "colLogCustomsCur")

        'colLogCustomsValue
        rec.ApplyResources(Me.colLogCustomsValue, "colLogCustomsValue")

        'colLogDescOfGoods
        rec.ApplyResources(Me.colLogDescOfGoods, "colLogDescOfGoods")

        'colLogPcs
        rec.ApplyResources(Me.colLogPcs, "colLogPcs")

        'colLogWgt
        rec.ApplyResources(Me.colLogWgt, "colLogWgt")

        'colLogWeightUnit
        rec.ApplyResources(Me.colLogWeightUnit, "colLogWeightUnit")

        'colLogSentBy
        rec.ApplyResources(Me.colLogSentBy, "colLogSentBy")

        'colLogServiceName
        rec.ApplyResources(Me.colLogServiceName, "colLogServiceName")

        'colLogProductGroupName
        rec.ApplyResources(Me.colLogProductGroupName, "colLogProductGroupName")

        'colLogDate
        rec.ApplyResources(Me.colLogDate, "colLogDate")

        'colLogLastStatus
        rec.ApplyResources(Me.colLogLastStatus, "colLogLastStatus")

        'colLogUpdateLocation
        rec.ApplyResources(Me.colLogUpdateLocation, "colLogUpdateLocation")

        'colLogUpdateDate
        rec.ApplyResources(Me.colLogUpdateDate, "colLogUpdateDate")

        'colLogUpdatePcs
        rec.ApplyResources(Me.colLogUpdatePcs, "colLogUpdatePcs")

        'colLogDeliveredTo
        rec.ApplyResources(Me.colLogDeliveredTo, "colLogDeliveredTo")

        'colLogShipperCompany
        rec.ApplyResources(Me.colLogShipperCompany, "colLogShipperCompany")

        'colLogRcptReference
        rec.ApplyResources(Me.colLogRcptReference, "colLogRcptReference")

        'colLogShipperRef
        rec.ApplyResources(Me.colLogShipperRef, "colLogShipperRef")

        'colLogManifest
        rec.ApplyResources(Me.colLogManifest, "colLogManifest")

        'colLogRcpt_Acct_No
        rec.ApplyResources(Me.colLogRcpt_Acct_No, "colLogRcpt_Acct_No")

        'colLogRcptAddress2
        rec.ApplyResources(Me.colLogRcptAddress2, "colLogRcptAddress2")

        'colLogRcptAddress3
        rec.ApplyResources(Me.colLogRcptAddress3, "colLogRcptAddress3")

        'colLogRcptPhone
        rec.ApplyResources(Me.colLogRcptPhone, "colLogRcptPhone")

        'colLogRcptPhone2
        rec.ApplyResources(Me.colLogRcptPhone2, "colLogRcptPhone2")

        'colLogRcptFax
        rec.ApplyResources(Me.colLogRcptFax, "colLogRcptFax")

        'colLogRcptEmail
        rec.ApplyResources(Me.colLogRcptEmail, "colLogRcptEmail")

        'colLogChargeableWeight
        rec.ApplyResources(Me.colLogChargeableWeight, "colLogChargeableWeight")

        'colLogShipmentVolume
        rec.ApplyResources(Me.colLogShipmentVolume, "colLogShipmentVolume")

        'colLogVolumeUnit
        rec.ApplyResources(Me.colLogVolumeUnit, "colLogVolumeUnit")

        'colLogPaymentMethod
        rec.ApplyResources(Me.colLogPaymentMethod, "colLogPaymentMethod")

        'colLogShipperDepartment
        rec.ApplyResources(Me.colLogShipperDepartment, "colLogShipperDepartment")

        'colLogShipperAddress1
        rec.ApplyResources(Me.colLogShipperAddress1, "colLogShipperAddress1")

        'colLogShipperAddress2
        rec.ApplyResources(Me.colLogShipperAddress2, "colLogShipperAddress2")

        'colLogShipperAddress3
        rec.ApplyResources(Me.colLogShipperAddress3, "colLogShipperAddress3")

        'colLogShipperCity
        rec.ApplyResources(Me.colLogShipperCity, "colLogShipperCity")

        'colLogShipperState
        rec.ApplyResources(Me.colLogShipperState, "colLogShipperState")

        'colLogShipperCountry
        rec.ApplyResources(Me.colLogShipperCountry, "colLogShipperCountry")

        'colLogShipperZipCode
        rec.ApplyResources(Me.colLogShipperZipCode, "colLogShipperZipCode")

        'colLogShipperPhone
        rec.ApplyResources(Me.colLogShipperPhone, "colLogShipperPhone")

        'colLogShipperPhone2
        rec.ApplyResources(Me.colLogShipperPhone2, "colLogShipperPhone2")

        'colLogShipperFax
        rec.ApplyResources(Me.colLogShipperFax, "colLogShipperFax")

        'colLogShipperEmail
        rec.ApplyResources(Me.colLogShipperEmail, "colLogShipperEmail")

        'colLogComments
        rec.ApplyResources(Me.colLogComments, "colLogComments")

        'colLogDiscount
        rec.ApplyResources(Me.colLogDiscount, "colLogDiscount")

        'colLogTax
        rec.ApplyResources(Me.colLogTax, "colLogTax")

        'colLogCodValue
        rec.ApplyResources(Me.colLogCodValue, "colLogCodValue")

        'colLogCodCurrency
        rec.ApplyResources(Me.colLogCodCurrency, "colLogCodCurrency")

        'colLogPrinted
        rec.ApplyResources(Me.colLogPrinted, "colLogPrinted")

        'colLogDimensions
        rec.ApplyResources(Me.colLogDimensions, "colLogDimensions")

        'colLogReceiverLookupReference
        rec.ApplyResources(Me.colLogReceiverLookupReference, "colLogReceiverLookupReference")

        'colLogAccountEntity
        rec.ApplyResources(Me.colLogAccountEntity, "colLogAccountEntity")

        'colLogThirdPartyAccountNumber
        rec.ApplyResources(Me.colLogThirdPartyAccountNumber, "colLogThirdPartyAccountNumber")

        'colLogAccountCountryCode
        rec.ApplyResources(Me.colLogAccountCountryCode, "colLogAccountCountryCode")

        'colLogModifiedBy
        rec.ApplyResources(Me.colLogModifiedBy, "colLogModifiedBy")

        'colLogCreatedBy
        rec.ApplyResources(Me.colLogCreatedBy, "colLogCreatedBy")

        'RepositoryItemTextEdit1
        rec.ApplyResources(Me.repositoryItemTextEdit1, "repositoryItemTextEdit1")

        'RepositoryItemHyperLinkEdit2
        rec.ApplyResources(Me.RepositoryItemHyperLinkEdit2, "RepositoryItemHyperLinkEdit2")

        'ShipmentLogCardView
        rec.ApplyResources(Me.crdvShipmentLog, "crdvShipmentLog")

        'colcrdWaybillNumber
        rec.ApplyResources(Me.colcrdWaybillNumber, "colcrdWaybillNumber")

        'colcrdShipperReference
        rec.ApplyResources(Me.colcrdShipperReference, "colcrdShipperReference")

        'colcrdShipperName
        rec.ApplyResources(Me.colcrdShipperName, "colcrdShipperName")

        'colcrdShipperContact
        rec.ApplyResources(Me.colcrdShipperContact, "colcrdShipperContact")

        'colcrdShipperDepartment
        rec.ApplyResources(Me.colcrdShipperDepartment, "colcrdShipperDepartment")

        'colcrdShipperAddress
        rec.ApplyResources(Me.colcrdShipperAddress, "colcrdShipperAddress")

        'colcrdShipperCity
        rec.ApplyResources(Me.colcrdShipperCity, "colcrdShipperCity")

        'colcrdShipperState
        rec.ApplyResources(Me.colcrdShipperState, "colcrdShipperState")

        'colcrdShipperPostCode
        rec.ApplyResources(Me.colcrdShipperPostCode, "colcrdShipperPostCode")

        'colcrdShipperCountry
        rec.ApplyResources(Me.colcrdShipperCountry, "colcrdShipperCountry")

        'colcrdShipperPhone1
        rec.ApplyResources(Me.colcrdShipperPhone1, "colcrdShipperPhone1")

        'colcrdRecipientReference
        rec.ApplyResources(Me.colcrdRecipientReference, "colcrdRecipientReference")

        'colcrdRecipientName
        rec.ApplyResources(Me.colcrdRecipientName, "colcrdRecipientName")

        'colcrdRecipientContact
        rec.ApplyResources(Me.colcrdRecipientContact, "colcrdRecipientContact")

        'colcrdRecipientAddress
        rec.ApplyResources(Me.colcrdRecipientAddress, "colcrdRecipientAddress")

        'colcrdRecipientCity
        rec.ApplyResources(Me.colcrdRecipientCity, "colcrdRecipientCity")

        'colcrdRecipientState
        rec.ApplyResources(Me.colcrdRecipientState, "colcrdRecipientState")

        'colcrdRecipientPostCode
        rec.ApplyResources(Me.colcrdRecipientPostCode, "colcrdRecipientPostCode")

        'colcrdRecipientCountry
        rec.ApplyResources(Me.colcrdRecipientCountry, "colcrdRecipientCountry")

        'colcrdRecipientPhone
        rec.ApplyResources(Me.colcrdRecipientPhone, "colcrdRecipientPhone")

        'colcrdWaybillReference
        rec.ApplyResources(Me.colcrdWaybillReference, "colcrdWaybillReference")

        'colcrdWaybillPaymentMethod
        rec.ApplyResources(Me.colcrdWaybillPaymentMethod, "colcrdWaybillPaymentMethod")

        'colcrdWaybillProductGroup
        rec.ApplyResources(Me.colcrdWaybillProductGroup, "colcrdWaybillProductGroup")

        'colcrdWaybillProductType
        rec.ApplyResources(Me.colcrdWaybillProductType, "colcrdWaybillProductType")

        'colcrdWaybillNumberOfPieces
        rec.ApplyResources(Me.colcrdWaybillNumberOfPieces, "colcrdWaybillNumberOfPieces")

        'colcrdWaybillGoodsDescription
        rec.ApplyResources(Me.colcrdWaybillGoodsDescription, "colcrdWaybillGoodsDescription")

        'colcrdWaybillWeight
        rec.ApplyResources(Me.colcrdWaybillWeight, "colcrdWaybillWeight")

        'colcrdWaybillWeightUnit
        rec.ApplyResources(Me.colcrdWaybillWeightUnit, "colcrdWaybillWeightUnit")

        'LayoutViewCard1
        rec.ApplyResources(Me.LayoutViewCard1, "LayoutViewCard1")

        'item1
        rec.ApplyResources(Me.item1, "item1")

        'item2
        rec.ApplyResources(Me.item2, "item2")

        'item3
        rec.ApplyResources(Me.item3, "item3")

        'item4
        rec.ApplyResources(Me.item4, "item4")

        'item5
        rec.ApplyResources(Me.item5, "item5")

#End Region

#Region " Tracking Tab "

        'tbTracking
        rec.ApplyResources(Me.tbTracking, "tbTracking")
        ' The tracking tab's grids, views and columns were already localized in the upper block.
        ' This region therefore adds only the panel, next to the tab page tbTracking on the line
        ' above.
        rec.ApplyResources(Me.pnlTrackingServices, "pnlTrackingServices")

#End Region

#Region " Pickups Tab "

        'tpPickups
        rec.ApplyResources(Me.tpPickups, "tpPickups")

        'pnlPickupServices
        rec.ApplyResources(Me.pnlPickupServices, "pnlPickupServices")

        'grdPickups
        rec.ApplyResources(Me.grdPickups, "grdPickups")

        'colCollection_Reference
        rec.ApplyResources(Me.colCollection_Reference, "colCollection_Reference")


        'colPickup_Company
        rec.ApplyResources(Me.colPickup_Company, "colPickup_Company")

        'colPickupContact
        rec.ApplyResources(Me.colPickupContact, "colPickupContact")

        'colPickup_Address1
        rec.ApplyResources(Me.colPickup_Address1, "colPickup_Address1")

        'colPickup_City
        rec.ApplyResources(Me.colPickup_City, "colPickup_City")

        'colPickup_Phone
        rec.ApplyResources(Me.colPickup_Phone, "colPickup_Phone")

        'colPickup_Date
        rec.ApplyResources(Me.colPickup_Date, "colPickup_Date")

        'colPickup_Time
        rec.ApplyResources(Me.colPickup_Time, "colPickup_Time")

        'colClosure_Time
        rec.ApplyResources(Me.colClosure_Time, "colClosure_Time")

        'colPickupArea
        rec.ApplyResources(Me.colPickupArea, "colPickupArea")

        'colStatus
        rec.ApplyResources(Me.colStatus, "colStatus")


#End Region

#Region " Content "

        'Navigation Bar 1
        rec.ApplyResources(Me.nvgShipmentNumber, "nvgShipmentNumber")
        ' Here the three navigation groups are applied a second time, now under their own field
        ' names. For example, if both NavBarGroup3.Caption and nvgDate.Caption exist, the group
        ' ends up with the nvgDate value. A property found only under NavBarGroup3 keeps the value
        ' from the first pass.
        rec.ApplyResources(Me.nvgDate, "nvgDate")
        rec.ApplyResources(Me.nvgReference, "nvgReference")

#End Region

        ' These calls run only after every resource has been applied, so nothing they set on the
        ' address book search objects is overwritten later in this method.
        ' LoadAddressBookSearchByFields is called before BindAddressBookSearchByFields, and the
        ' three load-and-bind pairs run in a fixed order.
        LoadAddressBookSearchByFields()
        ' Bind follows its load call directly, and nothing between them touches the address book
        ' search objects.
        BindAddressBookSearchByFields()

        ' The shipment log search objects get the same treatment: their load call first, then
        ' their bind call. Both run after those objects were localized in the bar item block.
        LoadShipmentLogSearchByFields()
        ' The bind call pairs with the load call above it and completes the shipment log search
        ' setup before the period routines start.
        BindShipmentLogSearchByFields()

        ' The period routines come last of the three pairs. The period item and its from and to
        ' date objects were localized earlier, so these calls work with the localized objects.
        LoadShipmentLogPeriodFields()
        ' Bind again comes straight after its load call, in the same order as the two earlier
        ' pairs.
        BindShipmentLogPeriodFields()

        ' # show system information
        FillSystemInformation()

        ' The page-changed handler is called directly, with Nothing as both sender and event
        ' arguments. This runs its logic for the currently selected page without a real page
        ' switch. Any use of sender or e inside that handler would raise a NullReferenceException
        ' on this call.
        rcMain_SelectedPageChanged(Nothing, Nothing)
    End Sub

#End Region

End Class
