' Lists the permissions a user can be granted, one per feature. Each name spells out the
' permission with underscores, and the values run from 1 to 50 with no gaps.
Namespace Enums
    Public Enum PermissionEnum
        Able_to_use_the_Check_for_Upgrades_feature = 1
        Able_to_use_the_Rate_Calculator_feature = 2
        ''' <summary>
        ''' Values 3 to 9 cover the address book: add, edit, delete, import, export, backup and
        ''' restore.
        ''' </summary>
        Able_to_add_new_Address_Book = 3
        Able_to_edit_an_existing_Address_Book = 4
        Able_to_delete_an_existing_Address_Book = 5
        Able_to_import_data_into_the_Address_Book = 6
        Able_to_export_data_from_the_Address_Book = 7
        Able_to_backup_the_Address_Book = 8
        Able_to_restore_the_Address_Book = 9
        ''' <summary>
        ''' Values 10 to 25 cover shipments, pricing, commercial invoices, printing and manifesting.
        ''' </summary>
        Able_to_add_new_shipment = 10
        Able_to_edit_an_existing_shipment = 11
        Able_to_delete_an_existing_shipment = 12
        Able_to_duplicate_shipments = 13
        Able_to_print_shipments = 14
        Able_to_preview_shipments = 15
        Able_to_import_data = 16
        Able_to_export_data = 17
        Able_to_manifest_waybills_online = 18
        Able_to_manifest_waybills_to_file_offline = 19
        Able_to_price_shipment = 20
        Able_to_add_and_edit_commercial_invoices = 21
        Able_to_export_manifested_shipments_data = 22
        Able_to_print_list = 23
        Able_to_preview_the_manifest = 24
        Able_to_preview_manifested_shipments = 25
        ''' <summary>
        ''' Values 26 and 27 are pickups, and values 28 to 31 are tracking.
        ''' </summary>
        Able_to_submit_pickup = 26
        Able_to_cancel_pickup = 27
        Able_to_track_by_date = 28
        Able_to_track_by_reference = 29
        Able_to_track_by_shipments_numbers = 30
        Able_to_export_tracking_data = 31
        ''' <summary>
        ''' Values 32 to 45 cover settings and database administration.
        ''' </summary>
        Able_to_manage_the_application_settings = 32
        Able_to_manage_the_shipments_defaults = 33
        Able_to_manage_the_pickup_defaults = 34
        Able_to_manage_the_commodities_and_shipper_references = 35
        Able_to_refresh_stock = 36
        Able_to_manage_accounts = 37
        Able_to_reinitialize_the_registration_process = 38
        Able_to_manage_security = 39
        Able_to_backup_the_database = 40
        Able_to_restore_the_database = 41
        Able_to_change_the_location_of_the_database = 42
        Able_to_compact_and_repair_the_database = 43
        Able_to_manage_the_connection_settings = 44
        Able_to_view_the_systems_information = 45
        ''' <summary>
        ''' Values 46 to 50 cover scan to print, bulk update, quotations and the shipment log.
        ''' </summary>
        Able_to_use_the_Scan_to_Print_feature = 46
        Able_to_manage_the_Scan_to_Print_settings = 47
        Able_to_use_the_bulk_Update_feature = 48
        Able_to_use_the_Quotations_feature = 49
        Able_to_delete_ShipmentLogDateRange = 50
    End Enum
End Namespace
