''' <summary>
''' The permissions frmMain.ApplyPermissions reads, under the names it uses, each joined to the
''' Permissions row (006 PermissionEnum, 1..50) whose control it enables. The other files compare
''' PermissionEnum itself.
''' </summary>
Friend Enum ePermission
    ''' <summary>
    ''' Every member takes its PermissionEnum value as it stands, so converting one to an integer
    ''' gives the same Permission_ID that the address book grid's handlers compare with
    ''' Convert.ToInt32 of the PermissionEnum member.
    ''' </summary>
    ERR_manual_software_updates = [Lib].Enums.PermissionEnum.Able_to_use_the_Check_for_Upgrades_feature
    Rate_calculator = [Lib].Enums.PermissionEnum.Able_to_use_the_Rate_Calculator_feature
    ''' <summary>
    ''' Despite the viewing name, this carries the add-new-address-book permission, the one the
    ''' grid's Insert key checks before calling AddAddressBook.
    ''' </summary>
    Contact_Viewing = [Lib].Enums.PermissionEnum.Able_to_add_new_Address_Book
    ''' <summary>
    ''' The same permission gates the address book grid's double-click, its Enter key and the Edit
    ''' item of its right-click menu.
    ''' </summary>
    Contact_Editing = [Lib].Enums.PermissionEnum.Able_to_edit_an_existing_Address_Book
    ''' <summary>
    ''' The same permission gates the grid's Delete key and the Delete item of its right-click menu.
    ''' </summary>
    Contact_Deletion = [Lib].Enums.PermissionEnum.Able_to_delete_an_existing_Address_Book
    Contacts_Importing = [Lib].Enums.PermissionEnum.Able_to_import_data_into_the_Address_Book
    Contacts_Exporting = [Lib].Enums.PermissionEnum.Able_to_export_data_from_the_Address_Book
    Contact_Database_Backing_Up = [Lib].Enums.PermissionEnum.Able_to_backup_the_Address_Book
    Contact_Database_Restore = [Lib].Enums.PermissionEnum.Able_to_restore_the_Address_Book
    ''' <summary>
    ''' The same permission enables the Ship To item of the address book's right-click menu.
    ''' </summary>
    Shipment_Creation = [Lib].Enums.PermissionEnum.Able_to_add_new_shipment
    Shipment_Editing = [Lib].Enums.PermissionEnum.Able_to_edit_an_existing_shipment
    Shipment_Deletion = [Lib].Enums.PermissionEnum.Able_to_delete_an_existing_shipment
    Shipment_Duplicating = [Lib].Enums.PermissionEnum.Able_to_duplicate_shipments
    Shipment_Waybill_Printing = [Lib].Enums.PermissionEnum.Able_to_print_shipments
    Shipment_Waybill_Previewing = [Lib].Enums.PermissionEnum.Able_to_preview_shipments
    Shipment_Importing = [Lib].Enums.PermissionEnum.Able_to_import_data
    Shipment_Exporting = [Lib].Enums.PermissionEnum.Able_to_export_data
    ''' <summary>
    ''' Manifesting online and manifesting to a file offline are two separate permissions, and the
    ''' next member holds the offline one.
    ''' </summary>
    Shipment_End_of_Day_Manifst = [Lib].Enums.PermissionEnum.Able_to_manifest_waybills_online
    Shipment_End_of_Day_Manifst_Export = [Lib].Enums.PermissionEnum.Able_to_manifest_waybills_to_file_offline
    Shipment_Pricing = [Lib].Enums.PermissionEnum.Able_to_price_shipment
    Shipment_Log_List_Exporting = [Lib].Enums.PermissionEnum.Able_to_export_manifested_shipments_data
    Shipment_Log_List_Printing = [Lib].Enums.PermissionEnum.Able_to_print_list
    Shipment_End_of_Day_Manifest_Preview = [Lib].Enums.PermissionEnum.Able_to_preview_the_manifest
    Shipment_Log_Waybill_Previewing = [Lib].Enums.PermissionEnum.Able_to_preview_manifested_shipments
    Pickup_Creation = [Lib].Enums.PermissionEnum.Able_to_submit_pickup
    Pickup_Cancelation = [Lib].Enums.PermissionEnum.Able_to_cancel_pickup
    ''' <summary>Enables btnAddQ2, which queues a reference.</summary>
    Shipment_Tracking_Shipment_Tracking_by_Date_Range = [Lib].Enums.PermissionEnum.Able_to_track_by_reference
    ''' <summary>Enables btnDateRangeTrack, which tracks a date range.</summary>
    Shipment_Tracking_Shipment_Tracking_by_File = [Lib].Enums.PermissionEnum.Able_to_track_by_date
    ''' <summary>
    ''' Tracking by shipment numbers sits under the plain tracking name, while the two members above
    ''' carry the reference and date permissions.
    ''' </summary>
    Shipment_Tracking_Shipment_Tracking = [Lib].Enums.PermissionEnum.Able_to_track_by_shipments_numbers
    Shipment_Tracking_Shipment_Tracking_Export = [Lib].Enums.PermissionEnum.Able_to_export_tracking_data
    Applciation_Settings_Setup = [Lib].Enums.PermissionEnum.Able_to_manage_the_application_settings
    Shipment_Defaults_Setup = [Lib].Enums.PermissionEnum.Able_to_manage_the_shipments_defaults
    Pickup_Defaults_Setup = [Lib].Enums.PermissionEnum.Able_to_manage_the_pickup_defaults
    Basic_Setup = [Lib].Enums.PermissionEnum.Able_to_manage_the_commodities_and_shipper_references
    Refresh_Stock = [Lib].Enums.PermissionEnum.Able_to_refresh_stock
    Carrier_Setup = [Lib].Enums.PermissionEnum.Able_to_manage_accounts
    ''' <summary>
    ''' This is separate from the start-up check: StartupForm opens the registration wizard whenever
    ''' the settings are not ready, without reading any permission.
    ''' </summary>
    Registration = [Lib].Enums.PermissionEnum.Able_to_reinitialize_the_registration_process
    SecuritySetup = [Lib].Enums.PermissionEnum.Able_to_manage_security
    Database_Setup__Backup_ = [Lib].Enums.PermissionEnum.Able_to_backup_the_database
    Database_Setup__Restore_ = [Lib].Enums.PermissionEnum.Able_to_restore_the_database
    Database_Setup__Change_DB_Path_ = [Lib].Enums.PermissionEnum.Able_to_change_the_location_of_the_database
    Database_Setup__Compact_ = [Lib].Enums.PermissionEnum.Able_to_compact_and_repair_the_database
    Connections = [Lib].Enums.PermissionEnum.Able_to_manage_the_connection_settings
    System_Information = [Lib].Enums.PermissionEnum.Able_to_view_the_systems_information
    Process_Barcode_Scan = [Lib].Enums.PermissionEnum.Able_to_use_the_Scan_to_Print_feature
    ''' <summary>
    ''' This permission covers managing the Scan to Print settings, while the member above covers
    ''' using the feature itself.
    ''' </summary>
    Scan_to_Print_WFC_shipment_entry_ = [Lib].Enums.PermissionEnum.Able_to_manage_the_Scan_to_Print_settings
    Quote_Shipment_Viewing = [Lib].Enums.PermissionEnum.Able_to_use_the_Quotations_feature
    ''' <summary>
    ''' It carries the permission to delete a shipment log date range, under a manifest reset name.
    ''' </summary>
    Shipment_End_of_Day_Manifest_Reset = [Lib].Enums.PermissionEnum.Able_to_delete_ShipmentLogDateRange
End Enum
