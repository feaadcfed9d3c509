' Turns the logged-in user's permission records into the enabled state of the main form's ribbon
' buttons, application-menu and quick-access items, quick links and tracking buttons.
' ApplyPermissions is the only method here: it reads LoggedInUser, finds each
' UserGroupPermissionRecord by its ePermission ID and copies that record's Checked flag onto one
' or more controls. Several permissions drive more than one control. Two quick links also lose
' their click handlers when their permission is denied. Ribbon page groups are handled
' differently: the permission sets whether their caption button is shown, not whether they are
' enabled. The method only reads LoggedInUser and writes controls owned by frmMain, so it has to
' run after those controls exist and after LoggedInUser has been set or cleared.
Imports System.ComponentModel
Imports System.Net.NetworkInformation
Imports Elsazo.ClientApps.ClickToShip.Application.DBUpdaterHelper
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BLL
Imports Elsazo.ClientApps.ClickToShip.Lib.DataBaseUpdater
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.Helpers.Extensions
Imports DevExpress.Data.Filtering.Helpers
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraGrid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraWizard

Partial Public Class frmMain
    Inherits RibbonForm

    ''' <summary>
    ''' With a user present, each listed control's flag is worked out again from that user's
    ''' records, so calling it again after the user changes overwrites the earlier values; with no
    ''' user, only the change-password button is touched.
    ''' </summary>
    Private Sub ApplyPermissions()

        ' With nobody logged in, only change password is turned off; every other control keeps the
        ' state it already had, from the designer or from an earlier call.
        If LoggedInUser Is Nothing Then
            bbiHomeChangePassword.Enabled = False
        Else

            ' A ComponentResourceManager bound to frmMain reads the form's own resources for the
            ' current UI culture, so the caption follows the localized resource instead of a
            ' literal.
            Dim rm As New ComponentResourceManager(GetType(frmMain))
            ' The resource string is used as a composite format with User_Name as argument {0}; if
            ' it were "Logged in: {0}" and the name "clerk1", the caption would read "Logged in:
            ' clerk1". The resource must exist, because String.Format rejects a null format.
            bsiLoggedInUserName.Caption = String.Format(rm.GetString("bsiLoggedInUserNameCaption"), LoggedInUser.User.User_Name)

            ' Every lookup below uses the same pattern: Find returns the first record whose
            ' Permission_ID matches, so with duplicates the first one wins, and its Checked flag
            ' becomes the control's Enabled. The code expects a record to exist for each ID it
            ' asks for; if Find returned Nothing, reading Checked would throw and leave the
            ' remaining controls unset.
            bbiHomeCheckForUpgrades.Enabled = _
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.ERR_manual_software_updates).Checked

            ' Rate_calculator also gates the Calculate Rate button on the shipment-entry ribbon,
            ' so both ways to the rate calculator follow one record.
            bbiHomeRateCalculator.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Rate_calculator).Checked

            ' Quotations depends on the quote-viewing permission alone.
            bbiQuotations.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Quote_Shipment_Viewing).Checked

            ' Quick links.
            lnkQuickLinksNewShipment.Enabled = _
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_Creation).Checked

            ' Shipment_Importing also gates the shipment-entry Import Data button.
            lnkQuickLinksImportShipments.Enabled = _
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_Importing).Checked

            ' Pickup_Creation is looked up again to remove the link's handler and to enable the
            ' app-menu and quick-access items, the shipment-entry pickup button and the
            ' pickups-page Create button, so this one record decides every way to create a pickup.
            lnkQuickLinksNewPickup.Enabled = _
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Pickup_Creation).Checked

            ' Issuing the manifest, here and on the quick-access and shipment-entry ribbons, uses
            ' one record; exporting the manifest to a file and resetting it each have their own.
            lnkQuickLinksIssueEndOfDayManifest.Enabled = _
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_End_of_Day_Manifst).Checked

            ' Track a package.
            btnTrackShipments.Enabled = _
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_Tracking_Shipment_Tracking).Checked

            ' Home Tab page group
            bbiHomeChangePassword.Enabled = True

            ' A denied user also loses the click handler, so the link's action cannot run even if
            ' Enabled is switched back on somewhere else. RemoveHandler on a handler that is not
            ' attached does nothing, so a repeat call raises no error.
            If Not LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Pickup_Creation).Checked Then RemoveHandler lnkQuickLinksNewPickup.LinkClicked, AddressOf lnkQuickLinksNewPickup_LinkClicked
            ' The manifest link gets the same pairing. Only these two links lose their handlers;
            ' the new-shipment and import links are just disabled.
            If Not LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_End_of_Day_Manifst).Checked Then _
                RemoveHandler lnkQuickLinksIssueEndOfDayManifest.LinkClicked, AddressOf lnkQuickLinksIssueEndOfDayManifest_LinkClicked

            ' Quick Access pages.
            bbiAppMenuNewPickup.Enabled = _
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Pickup_Creation).Checked

            bbiQuickAccessNewPickup.Enabled = _
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Pickup_Creation).Checked

            bbiQuickAccessEndOfDayManifest.Enabled = _
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_End_of_Day_Manifst).Checked

            ' Address Book page group
            bbiAppMenuNewAddressBook.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Contact_Viewing).Checked

            ' Creating a contact, from the app menu and from this ribbon, is gated by the viewing
            ' permission, not a creation one; edit, delete, import and export each read their own
            ' record below.
            bbiAddressBookNew.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Contact_Viewing).Checked

            bbiAddressBookEdit.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Contact_Editing).Checked

            bbiAddressBookDelete.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Contact_Deletion).Checked

            bbiAddressBookImport.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Contacts_Importing).Checked

            bbiAddressBookExport.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Contacts_Exporting).Checked

            ' Shipping to selected contacts counts as creating a shipment, not as a contact
            ' action.
            bbiAddressBookShipToSelected.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_Creation).Checked

            ' Contact backup and restore are separate from the full database backup and restore
            ' under Settings.
            bbiAddressBookBackup.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Contact_Database_Backing_Up).Checked

            bbiAddressBookRestore.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Contact_Database_Restore).Checked

            ' Shipment entry page group
            bbiAppMenuNewShipment.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_Creation).Checked

            bbiShipmentEntryNew.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_Creation).Checked

            ' Editing, duplicating and deleting shipments each read a separate record, so a user
            ' may, for example, duplicate without being able to edit.
            bbiShipmentEntryEdit.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_Editing).Checked

            bbiShipmentEntryDuplicate.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_Duplicating).Checked

            bbiShipmentEntryDelete.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_Deletion).Checked

            bbiShipmentEntryPrint.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_Waybill_Printing).Checked

            ' Previewing a waybill here is distinct from printing it and from the shipment-log
            ' preview, which has its own permission.
            bbiShipmentEntryPreview.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_Waybill_Previewing).Checked

            bbiShipmentEntryPickup.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Pickup_Creation).Checked

            bbiShipmentEntryImportData.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_Importing).Checked

            bbiShipmentEntryExportData.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_Exporting).Checked

            bbiShipmentEntryManifest.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_End_of_Day_Manifst).Checked

            ' Writing the manifest to a file needs the export record, not the one for issuing the
            ' manifest.
            bbiShipmentEntryManifestToFile.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_End_of_Day_Manifst_Export).Checked

            bbiShipmentEntryPriceShipment.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_Pricing).Checked

            bbiShipmentEntryCalculateRate.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Rate_calculator).Checked

            ' For a page group the permission sets ShowCaptionButton, the small button in the
            ' group caption, instead of Enabled. Shipment_Defaults_Setup also enables the Settings
            ' shipment-defaults button, so both routes to shipment defaults follow one record.
            rpgShipmentEntryEditingTools.ShowCaptionButton = LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_Defaults_Setup).Checked

            ' Barcode scan processing on the shipment-entry ribbon is gated apart from the Scan to
            ' Print settings button, which reads a different record.
            bbiShipmentEntryScanToPrint.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Process_Barcode_Scan).Checked

            ' Shipment Log page group
            bbiShipmentLogTrack.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_Tracking_Shipment_Tracking).Checked

            bbiShipmentLogExport.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_Log_List_Exporting).Checked

            ' The log's waybill preview reads its own record, separate from the one used for the
            ' shipment-entry preview.
            bbiShipmentLogPreviewWaybill.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_Log_Waybill_Previewing).Checked

            ' Previewing and resetting the end-of-day manifest from the log are separate
            ' permissions from issuing it.
            bbiShipmentLogPreviewManifest.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_End_of_Day_Manifest_Preview).Checked

            bbiShipmentLogPrintList.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_Log_List_Printing).Checked

            bbiShipmentLogClearManifest.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_End_of_Day_Manifest_Reset).Checked

            ' Tracking page group
            bbiTrackingStart.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_Tracking_Shipment_Tracking).Checked OrElse
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_Tracking_Shipment_Tracking_by_Date_Range).Checked OrElse
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_Tracking_Shipment_Tracking_by_File).Checked
            ' Start, just above, is enabled if any of the three tracking permissions is checked;
            ' OrElse stops at the first True, so a user holding only the by-date-range record has
            ' two records read before Start turns on. Export needs its own record.
            bbiTrackingExport.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_Tracking_Shipment_Tracking_Export).Checked

            ' date range tracking.
            btnAddQ1.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_Tracking_Shipment_Tracking).Checked

            ' The three date-range buttons map one to one onto the three permissions Start checks:
            ' btnAddQ1 to plain tracking, btnAddQ2 to tracking by date range, btnDateRangeTrack to
            ' tracking by file. So Start is enabled exactly when at least one of them is.
            btnAddQ2.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_Tracking_Shipment_Tracking_by_Date_Range).Checked

            btnDateRangeTrack.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_Tracking_Shipment_Tracking_by_File).Checked

            ' Pickups page group
            bbiAppMenuNewPickup.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Pickup_Creation).Checked
            bbiPickupsCreate.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Pickup_Creation).Checked
            ' Cancelling a pickup is separate from creating one.
            bbiPickupsCancel.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Pickup_Cancelation).Checked

            ' The Pickups group's caption button and the Settings pickup-defaults button below
            ' both follow Pickup_Defaults_Setup.
            rpgPickups.ShowCaptionButton = _
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Pickup_Defaults_Setup).Checked

            ' Settings page group
            bbiSettingsApplicationSettings.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Applciation_Settings_Setup).Checked

            bbiSettingsShipmentDefaults.Enabled = _
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Shipment_Defaults_Setup).Checked

            bbiSettingsPickupDefaults.Enabled = _
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Pickup_Defaults_Setup).Checked

            ' Commodities and shipper references sit under the general Basic_Setup record.
            bbiSettingsCommoditiesShipperRefrences.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Basic_Setup).Checked

            bbiSettingsRefreshStock.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Refresh_Stock).Checked

            bbiSettingsAccounts.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Carrier_Setup).Checked

            bbiSettingsRegistration.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Registration).Checked

            bbiSettingsManageSecurity.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.SecuritySetup).Checked

            ' Backup, restore, changing the database path and compacting each read their own
            ' Database_Setup record, so any one can be allowed without the others.
            bbiSettingsDBBackup.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Database_Setup__Backup_).Checked

            bbiSettingsDBRestore.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Database_Setup__Restore_).Checked

            bbiSettingsChangeDBPath.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Database_Setup__Change_DB_Path_).Checked

            bbiSettingsDBCompact.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Database_Setup__Compact_).Checked

            bbiSettingsConnections.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Connections).Checked

            bbiSettingsSystemInformation.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.System_Information).Checked

            ' This settings entry reads a separate scan-to-print record, not the
            ' Process_Barcode_Scan record that gates the shipment-entry scan button.
            bbiSettingsScanToPrint.Enabled =
                LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = ePermission.Scan_to_Print_WFC_shipment_entry_).Checked
        End If


    End Sub

End Class
