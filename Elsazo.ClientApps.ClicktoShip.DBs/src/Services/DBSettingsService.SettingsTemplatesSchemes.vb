' Exposes application settings and applies two sets of database schema changes. The public shared
' members are thin pass-throughs to DataEntities.DBSettings, so their results, persistence and
' behaviour on missing data all come from that class. The two private routines take a DBMain and
' send a fixed sequence of SQL statements through DBMain.DB.ExecuteNonQuery: one builds the export
' template tables and seeds them, the other creates the scheme tables. Within each routine the
' order matters: a table must be created before any table that references it, and rows must exist
' before the statements that join or point to them.
Namespace Services
Partial Public Class DBSettingsService

#Region "DB Settings"
    ''' <summary>
    ''' Forwards straight to DBSettings with no caching or extra checks, so every call reflects
    ''' whatever DBSettings reports at that moment.
    ''' </summary>
    Public Shared Function SettingsFileExist() As Boolean
        Return DataEntities.DBSettings.SettingsFileExist
    End Function

    ''' <summary>
    ''' Returns whatever DBSettings builds, with no validation here. What happens when nothing has
    ''' been saved yet depends on DBSettings.
    ''' </summary>
    Public Shared Function GetDBConnectionInformation() As BusinessEntities.DBConnectionInformation
        Return DataEntities.DBSettings.GetDBConnectionInformation
    End Function

    ''' <summary>
    ''' Pairs with GetDBConnectionInformation. The object is passed through unchanged, so any checks
    ''' on null or incomplete values are left to DBSettings.
    ''' </summary>
    Public Shared Sub SaveDBConnectionInformation(DBConnectionInformation As BusinessEntities.DBConnectionInformation)
        DataEntities.DBSettings.SaveDBConnectionInformation(DBConnectionInformation)
    End Sub

    ''' <summary>
    ''' Pairs with ClearFirstRun below. This only reads the flag and never resets it, so it keeps
    ''' returning the same answer until ClearFirstRun is called.
    ''' </summary>
    Public Shared Function IsFirstRun() As Boolean
        Return DataEntities.DBSettings.IsFirstRun
    End Function

    ''' <summary>
    ''' Returns the ModeEnum value that DBSettings holds. No default or fallback is chosen here.
    ''' </summary>
    Public Shared Function Mode() As Enums.ModeEnum
        Return DataEntities.DBSettings.Mode
    End Function

    ''' <summary>
    ''' Resets the first-run flag through DBSettings. After this call, IsFirstRun reads the cleared
    ''' state.
    ''' </summary>
    Public Shared Sub ClearFirstRun()
        DataEntities.DBSettings.ClearFirstRun()
    End Sub

    ''' <summary>
    ''' Reads the stored language code as a plain string. No format is enforced here, and the empty
    ''' or missing case is whatever DBSettings returns.
    ''' </summary>
    Public Shared Function GetSelectedLanguageCode() As String
        Return DataEntities.DBSettings.GetSelectedLanguageCode
    End Function

    ''' <summary>
    ''' Pairs with GetSelectedLanguageCode. The code is saved exactly as given, with no trimming or
    ''' validation in this method.
    ''' </summary>
    Public Shared Sub SaveSelectedLanguageCode(Code As String)
        DataEntities.DBSettings.SaveSelectedLanguageCode(Code)
    End Sub
#End Region

#Region "Version (266) Changes"
    ''' <summary>
    ''' Creates four export tables in dependency order and seeds them. ExportTypes comes first, then
    ''' ExportFieldDefinitions and ExportTemplates (both reference it), and ExportTemplateDetails
    ''' last (it references both). Creating them in another order would fail, because a FOREIGN KEY
    ''' can only point at a table that already exists. Every statement runs as its own
    ''' ExecuteNonQuery call. Running the routine a second time on the same database would fail at
    ''' the first CREATE TABLE, because the table would already exist.
    ''' </summary>
    Private Shared Sub ExportTemplatesDBChanges(DBMain As DBMain)

        ' ID has no IDENTITY, so each type's ID must be given explicitly. The rows below use IDs
        ' 1, 2 and 3, and the hard-coded ExportTypeID values in later inserts depend on those
        ' exact numbers.
        DBMain.DB.ExecuteNonQuery("CREATE TABLE ExportTypes([ID] [int] NOT NULL PRIMARY KEY, [Description] [varchar](250) NOT NULL, [ExporterClassName] [varchar](250) NOT NULL)")
        ' IDs here are also explicit. ExportTypeID ties each field to a type. FieldName and
        ' DisplayName are limited to 50 characters, and HeaderText to 250.
        DBMain.DB.ExecuteNonQuery("CREATE TABLE ExportFieldDefinitions([ID] [int] NOT NULL PRIMARY KEY, [ExportTypeID] [int] NOT NULL FOREIGN KEY REFERENCES ExportTypes(ID), [FieldName] [varchar](50) NOT NULL, [DisplayName] [varchar](50) NOT NULL, [Category] [varchar](50) NOT NULL, [HeaderText] [varchar](250) NOT NULL)")
        ' Unlike the two tables above, ID here is IDENTITY(1,1). In this freshly created table,
        ' the three template inserts further down therefore receive IDs 1, 2 and 3 in insertion
        ' order. CreatedOn and FileFullPath are both required.
        DBMain.DB.ExecuteNonQuery("CREATE TABLE ExportTemplates([ID] [int] IDENTITY(1,1) NOT NULL PRIMARY KEY, [Name] [varchar](500) NOT NULL, [CreatedOn] [datetime] NOT NULL, [FileFullPath] [varchar](1000) NOT NULL, [ExportTypeID] [int] NOT NULL FOREIGN KEY REFERENCES ExportTypes(ID))")
        ' Join table that records which field definitions belong to which template. Both foreign
        ' keys are enforced, so a row can only name an existing template and an existing field
        ' definition.
        DBMain.DB.ExecuteNonQuery("CREATE TABLE ExportTemplateDetails([ID] [int] IDENTITY(1,1) NOT NULL PRIMARY KEY, [ExportTemplateID] [int] NOT NULL FOREIGN KEY REFERENCES ExportTemplates(ID), [ExportFieldDefinitionID] [int] NOT NULL FOREIGN KEY REFERENCES ExportFieldDefinitions(ID))")
        ' Seeds the three export types. Each row pairs a description with a class-name string,
        ' which is stored as plain text. These inserts must come before any field definition or
        ' template that references IDs 1 to 3.
        DBMain.DB.ExecuteNonQuery("INSERT [ExportTypes] ([ID], [Description], [ExporterClassName]) VALUES (1, 'Waybills', 'WaybillsExportPlugin')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportTypes] ([ID], [Description], [ExporterClassName]) VALUES (2, 'Addresses', 'AddressesExportPlugin')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportTypes] ([ID], [Description], [ExporterClassName]) VALUES (3, 'Pickups', 'PickupsExportPlugin')")
        ' Field definitions for export type 1 take IDs 1 to 37. Category groups fields for
        ' display. DisplayName can repeat across categories (for example, 'Name' appears under
        ' both receiver and shipper), and HeaderText is the value that tells them apart.
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (1, 1, 'Waybill_Ref', 'Reference', 'Shipment Information', 'Waybill Reference')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (2, 1, 'Rcpt_Name', 'Name', 'Receiver Details', 'Receiver Name')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (3, 1, 'Rcpt_Co_Dept', 'Contact', 'Receiver Details', 'Receiver Contact')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (4, 1, 'Rcpt_Addr1', 'Address', 'Receiver Details', 'Receiver Address')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (5, 1, 'Rcpt_City', 'City', 'Receiver Details', 'Receiver City')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (6, 1, 'Rcpt_State', 'State', 'Receiver Details', 'Receiver State')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (7, 1, 'Rcpt_Country', 'Country', 'Receiver Details', 'Receiver Country')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (8, 1, 'Rcpt_Zip', 'Post Code', 'Receiver Details', 'Receiver Post Code')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (9, 1, 'Rcpt_Phone1', 'Phone', 'Receiver Details', 'Receiver Phone')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (10, 1, 'Rcpt_Phone2', 'Phone 2', 'Receiver Details', 'Receiver Phone 2')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (11, 1, 'Rcpt_Fax', 'Fax', 'Receiver Details', 'Receiver Fax')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (12, 1, 'Rcpt_Email', 'Email', 'Receiver Details', 'Receiver Email')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (13, 1, 'Customs_Value', 'Customs Value', 'Shipment Information', 'Customs Value')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (14, 1, 'Customs_Currency', 'Customs Currency', 'Shipment Information', 'Customs Currency ')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (15, 1, 'Description_Of_Goods', 'Description of Goods', 'Shipment Information', 'Description of Goods')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (16, 1, 'No_of_Pieces', 'Pieces', 'Shipment Information', 'Pieces')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (17, 1, 'Shpt_Volume', 'Volume Weight', 'Shipment Information', 'Volume Weight')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (18, 1, 'Shpr_Name', 'Name', 'Shipper Details', 'Shipper Name')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (19, 1, 'Shpr_Company', 'Company', 'Shipper Details', 'Shipper Company')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (20, 1, 'Shpr_Addr1', 'Address', 'Shipper Details', 'Shipper Address')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (21, 1, 'Shpr_City', 'City', 'Shipper Details', 'Shipper City')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (22, 1, 'Shpr_Zip', 'Post Code', 'Shipper Details', 'Shipper Post Code')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (23, 1, 'Shpr_Phone1', 'Phone', 'Shipper Details', 'Shipper Phone')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (24, 1, 'Shpr_Fax', 'Fax', 'Shipper Details', 'Shipper Fax')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (25, 1, 'Shpr_Email', 'Email', 'Shipper Details', 'Shipper Email')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (26, 1, 'COD_Value', 'Cash On Delivery (COD) Value', 'Shipment Information', 'Cash On Delivery (COD) Value')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (27, 1, 'COD_Currency', 'Cash On Delivery (COD) Currency', 'Shipment Information', 'Cash On Delivery (COD) Currency')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (28, 1, 'Shpr_Acct_No', 'Account', 'Shipper Details', 'Shipper Account')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (29, 1, 'Shpt_Weight', 'Weight', 'Shipment Information', 'Weight')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (30, 1, 'Shpr_Ref_No', 'Reference', 'Shipper Details', 'Shipper Reference')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (31, 1, 'Rcpt_Ref', 'Reference', 'Receiver Details', 'Receiver Reference')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (32, 1, 'Services', 'Services', 'Shipment Information', 'Services')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (33, 1, 'Comments', 'Comments', 'Shipment Information', 'Comments')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (34, 1, 'Shpr_Country', 'Country', 'Shipper Details', 'Shipper Country')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (35, 1, 'Product', 'Product Type', 'Shipment Information', 'Product Type')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (36, 1, 'Rcpt_LookupRef', 'Lookup Reference', 'Receiver Details', 'Receiver Lookup Reference')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (37, 1, 'Waybill_No', 'Number', 'Shipment Information', 'Waybill Number')")
        ' Field definitions for export type 2 continue the same ID sequence, taking IDs 38 to 56
        ' (19 rows). IDs are unique across the whole table, not per type.
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (38, 2, 'CompanyName', 'Name', 'Company Details', 'Company Name')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (39, 2, 'Reference', 'Lookup ID', 'Company Details', 'Company Lookup ID')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (40, 2, 'Address', 'Address', 'Company Details', 'Company Address')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (41, 2, 'PostCode', 'Postal Code', 'Company Details', 'Company Post Code')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (42, 2, 'City', 'City', 'Company Details', 'Company City')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (43, 2, 'State', 'State', 'Company Details', 'Company State')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (44, 2, 'Country', 'Country', 'Company Details', 'Company Country')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (45, 2, 'ContactPhone', 'Phone', 'Contact Details', 'Contact Phone')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (46, 2, 'ContactPhoneExt', 'Phone Extension', 'Contact Details', 'Contact Phone Extension')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (47, 2, 'Email', 'Email', 'Company Details', 'Company Email')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (48, 2, 'DepartmentName', 'Department', 'Contact Details', 'Contact Department')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (49, 2, 'ContactName', 'Name', 'Contact Details', 'Contact Name')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (50, 2, 'AccountNumber', 'Account Number', 'Company Details', 'Company Account')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (51, 2, 'ContactEmail', 'Email', 'Contact Details', 'Contact Email')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (52, 2, 'ContactMobile', 'Mobile', 'Contact Details', 'Contact Mobile')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (53, 2, 'ContactTitle', 'Title', 'Contact Details', 'Contact Title')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (54, 2, 'Telephone', 'Telephone', 'Company Details', 'Company Telephone')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (55, 2, 'Fax', 'Fax', 'Company Details', 'Company Fax')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (56, 2, 'Categories', 'Categories', 'Company Details', 'Company Categories')")
        ' Field definitions for export type 3 take IDs 57 to 75 (19 rows). FieldName values are
        ' stored exactly as written, including mixed-case names such as 'instructions' and
        ' 'acct_no'.
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (57, 3, 'Cancelled', 'Cancelled', 'Pickup Details', 'Cancelled')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (58, 3, 'instructions', 'Instructions', 'Pickup Details', 'Instructions')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (59, 3, 'Pickup_Email', 'Email', 'Pickup Details', 'Email')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (60, 3, 'Pickup_Mobile', 'Mobile', 'Pickup Details', 'Mobile')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (61, 3, 'acct_no', 'Account', 'Pickup Details', 'Account')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (62, 3, 'Pickup_Company', 'Company', 'Pickup Details', 'Company')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (63, 3, 'Pickup_Contact', 'Contact', 'Pickup Details', 'Contact')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (64, 3, 'Pickup_Address1', 'Address Line 1', 'Pickup Details', 'Address Line 1')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (65, 3, 'Pickup_Address2', 'Address Line 2', 'Pickup Details', 'Address Line 2')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (66, 3, 'Pickup_Phone', 'Phone', 'Pickup Details', 'Phone')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (67, 3, 'Pickup_TelExt', 'Phone Extension', 'Pickup Details', 'Phone Extension')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (68, 3, 'Pickup_City', 'City', 'Pickup Details', 'City')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (69, 3, 'Pickup_Zip', 'Post Code', 'Pickup Details', 'Post Code')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (70, 3, 'Pickup_State', 'State', 'Pickup Details', 'State')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (71, 3, 'Pickup_Country', 'Country', 'Pickup Details', 'Country')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (72, 3, 'Pickup_Date', 'Date', 'Pickup Details', 'Date')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (73, 3, 'Pickup_Area', 'Area', 'Pickup Details', 'Area')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (74, 3, 'Pickup_Time', 'Time', 'Pickup Details', 'Time')")
        DBMain.DB.ExecuteNonQuery("INSERT [ExportFieldDefinitions] ([ID], [ExportTypeID], [FieldName], [DisplayName], [Category], [HeaderText]) VALUES (75, 3, 'Closure_Time', 'Closure Time', 'Pickup Details', 'Closure Time')")

        ' Stand-alone table with no foreign keys to the export tables, so its position in this
        ' sequence does not affect them. Unlike most other text columns in this routine, Token and
        ' Text use nvarchar.
        DBMain.DB.ExecuteNonQuery("CREATE TABLE [OfflineRefreshStockRequests]([ID] [int] IDENTITY(1,1) NOT NULL PRIMARY KEY, [Token] [nvarchar](50) NOT NULL, [Text] [nvarchar](1000) NOT NULL, [TS] [datetime] NOT NULL)")

        ' Seeds one default template per export type. All three share the same Name and differ
        ' only by ExportTypeID and file path. CreatedOn comes from the database server's clock via
        ' GETDATE, not the client's. The IDENTITY column gives these rows IDs 1, 2 and 3.
        DBMain.DB.ExecuteNonQuery("INSERT INTO ExportTemplates (Name,CreatedON,FileFullPath,ExportTypeID) VALUES ('Default (All Fields)', GETDATE(), 'c:\WaybillsAllFields.xlsx', 1)")
        DBMain.DB.ExecuteNonQuery("INSERT INTO ExportTemplates (Name,CreatedON,FileFullPath,ExportTypeID) VALUES ('Default (All Fields)', GETDATE(), 'c:\AddressesAllFields.xlsx', 2)")
        DBMain.DB.ExecuteNonQuery("INSERT INTO ExportTemplates (Name,CreatedON,FileFullPath,ExportTypeID) VALUES ('Default (All Fields)', GETDATE(), 'c:\PickupsAllFields.xlsx', 3)")
        ' Fills ExportTemplateDetails in one set-based insert. It pairs every field definition
        ' with every template of the same ExportTypeID. At this point there is exactly one
        ' template per type, so the result is 37 rows for type 1, 19 for type 2 and 19 for type 3:
        ' 75 rows in total, linking each default template to all of its fields. This must run
        ' after both the field definition and template inserts; run earlier, the join would match
        ' nothing and insert no rows.
        DBMain.DB.ExecuteNonQuery("INSERT INTO ExportTemplateDetails (ExportTemplateID, ExportFieldDefinitionID) SELECT EXPORTTEMPLATES.ID, ExportFieldDefinitions.ID FROM ExportFieldDefinitions INNER JOIN EXPORTTEMPLATES ON ExportFieldDefinitions.ExportTypeID = EXPORTTEMPLATES.ExportTypeID")
    End Sub

#End Region

#Region "Version (276) Changes"
    ''' <summary>
    ''' Creates the two scheme tables. No rows are seeded. SchemesProperties.SchemeID is not
    ''' declared as a foreign key, so the database does not link the two tables. They can be
    ''' created, and filled, in either order.
    ''' </summary>
    Private Shared Sub SchemesDBChanges(DBMain As DBMain)

        ' ID has no IDENTITY, so whoever inserts schemes must supply the IDs. Priority is a
        ' tinyint, limited to 0 through 255. Type holds a single character. FormatRegex is the
        ' only nullable column. Origins and UpdateEntities are free-text fields of up to 1024
        ' characters.
        DBMain.DB.ExecuteNonQuery("CREATE TABLE [Schemes]([ID] [int] NOT NULL PRIMARY KEY, [SchemeName] [varchar](50) NOT NULL, [SchemeDescription] [varchar](100) NOT NULL, [Active] [bit] NOT NULL, [Priority] [tinyint] NOT NULL, [Origins] [varchar](1024) NOT NULL, [ProductGroups] [varchar](50) NOT NULL, [FormatRegex] [varchar](100) NULL, [TS] [datetime] NOT NULL, [UpdateEntities] [varchar](1024) NOT NULL, [Type] [varchar](1) NOT NULL)")
        ' Each row holds one named property for a scheme, linked by the SchemeID value only.
        ' PropertyValue and ExpectedResult allow up to 2048 characters, and ExpectedResult may be
        ' NULL. Priority is again a tinyint (0 to 255), and ID must be supplied by the inserter.
        DBMain.DB.ExecuteNonQuery("CREATE TABLE [SchemesProperties]([ID] [int] NOT NULL PRIMARY KEY, [SchemeID] [int] NOT NULL, [PropertyName] [varchar](50) NOT NULL, [PropertyValue] [varchar](2048) NOT NULL, [Priority] [tinyint] NOT NULL, [ExpectedResult] [varchar](2048) NULL)")
    End Sub
#End Region

End Class
End Namespace
