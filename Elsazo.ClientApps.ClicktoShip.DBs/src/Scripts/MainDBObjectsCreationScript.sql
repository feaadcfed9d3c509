-- Main database: tables, views and first rows at schema version 6003, the version the upgrade
-- ladder (DBSettingsService.RunTempQueries) starts from. Tables and columns that the ladder
-- creates or adds later are not here. Statements are separated by a dollar sign on its own line.
CREATE TABLE DBs (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, ComponentType int NOT NULL, Name varchar(50) NOT NULL, FileName varchar(255) NOT NULL, Description varchar(255) NULL, OpenMode int NULL, Version int NOT NULL)
$
CREATE TABLE System_Settings (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Program_Version int NULL, Default_Address_Book int NULL, UpgradeInProcess bit NULL, AutoGenerateCommercialInvoice bit NULL, DisableAutoManifest bit NULL, ScanToPrintVoiceField varchar(50) NULL, EnableVoice bit NULL, QuickTourLink nvarchar(255) NULL, WhatNewLink nvarchar(255) NULL, IsShipperDepartmentRequired bit NULL, QuadetroComSite nvarchar(255) NULL, AllowEditCommInvoice bit NULL, SecurityManagementPassword varchar(100) NULL, GetLastTrackingUpdate bit NULL, AlwaysPrintCommInvoice bit NULL, Manifest_Copies int NULL, IsShipperRefRequired bit NULL, IsConsigneeRefRequired bit NULL, IsShipmentRefRequired bit NULL, ManifestToFile_EmailTo nvarchar(255) NULL, ManifestToFile_EmailSubject nvarchar(255) NULL, ManifestToFile_EmailBody nvarchar(1000) NULL, Manifest_Printer nvarchar(1024) NULL, Customer_Email varchar(100) NULL, ManifestPrintPrompt bit NULL, Station_ID varchar(10) NULL, Country_Code char(2) NULL, Customer_AcctNo varchar(20) NULL, Registration_GUID uniqueidentifier NULL, Registration_Date datetime NULL, Default_Wgt real NULL, Default_Unit varchar(2) NULL, Default_Currency char(3) NULL, Default_Commodity_Description nvarchar(100) NULL, Default_Pay_Method varchar(2) NULL, Waybill_Form varchar(100) NULL, Waybill_Copies int NULL, Waybill_Printer nvarchar(1024) NULL, Print_Prompt bit NULL, Pickup_Prompt bit NULL, CommInv_Prompt bit NULL, Apply_Security bit NULL, Internet_DUN varchar(100) NULL, Internet_LAN bit NULL, DUN_UserName varchar(100) NULL, DUN_Password varchar(100) NULL, Use_DefaultProxy bit NULL, Proxy_ServerName varchar(255) NULL, Domestic_Services varchar(255) NULL, MaxExpInStock int NULL, MaxDomInStock int NULL, KeepLastShipper bit NULL, ReferenceRequired bit NULL, DeletingPrintedWaybills bit NULL, CheckSaveToAddress bit NULL, WebServerName varchar(255) NULL, WebServerSecureConnection bit NULL, LastCheckForUpgrades datetime NULL, PromptPickupUponManifest bit NULL, Default_VolUnit varchar(2) NULL, AutoUpgradeCheck bit NULL, Def_Dom_Product char(3) NULL, Def_Exp_Product char(3) NULL, Manifest_Form varchar(100) NULL, PrintUponSaving bit NULL)
$
CREATE TABLE Waybills (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Waybill_No varchar(20) NULL, Waybill_Ref varchar(50) NULL, Shpr_Acct_No varchar(20) NULL, Origin_Code varchar(3) NULL, Dest_Code varchar(3) NULL, Rcpt_ID int NULL, Rcpt_ContactID int NULL, Rcpt_Ref nvarchar(255) NULL, Rcpt_LookupRef varchar(50) NULL, Rcpt_Name nvarchar(100) NULL, Rcpt_Co_Dept nvarchar(100) NULL, Rcpt_Addr1 nvarchar(100) NULL, Rcpt_Addr2 nvarchar(50) NULL, Rcpt_Addr3 nvarchar(50) NULL, Rcpt_City varchar(50) NULL, Rcpt_State varchar(50) NULL, Rcpt_Country varchar(2) NULL, Rcpt_Zip varchar(20) NULL, Rcpt_Phone1 varchar(20) NULL, Rcpt_Phone2 varchar(20) NULL, Rcpt_Fax varchar(20) NULL, Rcpt_Email varchar(50) NULL, Rcpt_Acct_No varchar(20) NULL, ReceiverCountryName varchar(100) NULL, Customs_Value real NULL, Customs_Currency varchar(3) NULL, Description_Of_Goods nvarchar(100) NULL, Ship_Date datetime NULL, No_of_Pieces int NULL, Chargeable_Weight real NULL, Shpt_Weight real NULL, Weight_Unit varchar(2) NULL, Shpt_Volume real NULL, Volume_Unit varchar(2) NULL, Dimensions nvarchar(2048) NULL, Product_Group char(3) NULL, Product char(3) NULL, ProductGroupName varchar(100) NULL, ProductName varchar(100) NULL, Payment_method varchar(2) NULL, ThirdParty_Acc_No varchar(20) NULL, Account_CountryCode char(2) NULL, AccountEntity varchar(10) NULL, Shpr_ID int NULL, Shpr_ContactID int NULL, Shpr_Ref_No nvarchar(255) NULL, Shpr_Name nvarchar(100) NULL, Shpr_Company nvarchar(100) NULL, Shpr_Dept nvarchar(100) NULL, Shpr_Addr1 nvarchar(100) NULL, Shpr_Addr2 nvarchar(50) NULL, Shpr_Addr3 nvarchar(50) NULL, Shpr_City varchar(50) NULL, Shpr_State varchar(50) NULL, Shpr_Country varchar(2) NULL, Shpr_Zip varchar(20) NULL, Shpr_Phone1 varchar(20) NULL, Shpr_Phone2 varchar(20) NULL, Shpr_Fax varchar(20) NULL, Shpr_Email varchar(50) NULL, ShipperCountryName varchar(100) NULL, Comments nvarchar(1000) NULL, Discount real NULL, Tax real NULL, Sentby_Login varchar(50) NULL, CreatedBy varchar(50) NULL, ModifiedBy varchar(50) NULL, Manifest_ID int NULL, ManifestName varchar(100) NULL, Pickup_ID int NULL, CollectionGUID uniqueidentifier NULL, COD_Value real NULL, COD_Currency varchar(3) NULL, Shpt_Status tinyint NULL, Printed bit NULL, PrintedFlag int NULL, ScanToPrintKey varchar(100) NULL, Validation_Error nvarchar(1000) NULL, Services varchar(255) NULL, Charges_Wgt real NULL, Charges_APX real NULL, Charges_Other real NULL, Total_Price decimal(18, 3) NULL, PriceCurrency char(3) NULL, Notify_Shipper_Shipping bit NULL, Notify_Receiver_Shipping bit NULL, Notify_Shipper_Delivery bit NULL, Notify_Receiver_Delivery bit NULL, Tracking_LastStatus nvarchar(255) NULL, Tracking_LastComment nvarchar(1000) NULL, Tracking_LastLocation nvarchar(255) NULL, Tracking_LastActionDate datetime NULL, Tracking_Pieces smallint NULL, Tracking_DeliveredTo nvarchar(255) NULL, Import_Batch_Name nvarchar(255) NULL, Last_Modified datetime NULL, Ts datetime NULL)
$
CREATE INDEX IX_ShipperReference ON Waybills (Shpr_Ref_No)
$
CREATE INDEX IX_RecipientReference ON Waybills (Rcpt_Ref)
$
CREATE INDEX IX_Recipient ON Waybills (Rcpt_Name)
$
CREATE TABLE Manifests (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Name varchar(100) NOT NULL, TS datetime NOT NULL)
$
CREATE VIEW vWaybills AS SELECT Waybills.ID, Waybills.Waybill_No, Waybills.Waybill_Ref, Waybills.Rcpt_Ref, Waybills.Rcpt_Name, Waybills.Rcpt_Co_Dept, Waybills.Rcpt_City, Waybills.Rcpt_Phone1, Waybills.Shpr_Name, Waybills.Shpr_Acct_No, Waybills.Shpr_Company, Waybills.Shpr_City, Waybills.Shpr_Dept, Waybills.Shpt_Weight AS Weight, Waybills.Ship_Date, Waybills.Origin_Code, Waybills.Dest_Code, Waybills.Rcpt_ID, Waybills.Rcpt_ContactID, Waybills.Rcpt_Addr1, Waybills.Rcpt_State, Waybills.Rcpt_Country, Waybills.Rcpt_Zip, Waybills.Rcpt_Phone2, Waybills.Rcpt_Fax, Waybills.Rcpt_Email, Waybills.Customs_Value, Waybills.Customs_Currency, Waybills.Description_Of_Goods, Waybills.No_of_Pieces, Waybills.Chargeable_Weight, Waybills.Shpt_Weight, Waybills.Weight_Unit, Waybills.Shpt_Volume, Waybills.Volume_Unit, Waybills.Product_Group, Waybills.Product, Waybills.Payment_method, Waybills.Shpr_ID, Waybills.Shpr_ContactID, Waybills.Shpr_Ref_No, Waybills.Shpr_Addr1, Waybills.Shpr_State, Waybills.Shpr_Country, Waybills.Shpr_Zip, Waybills.Shpr_Phone1, Waybills.Shpr_Phone2, Waybills.Shpr_Fax, Waybills.Shpr_Email, Waybills.Comments, Waybills.Discount, Waybills.Tax, Waybills.Sentby_Login, Waybills.Manifest_ID, Waybills.Pickup_ID, Waybills.COD_Value, Waybills.COD_Currency, Waybills.Shpt_Status, Waybills.Printed, Waybills.Validation_Error, Waybills.Services, Waybills.Charges_Wgt, Waybills.Charges_APX, Waybills.Charges_Other, Waybills.Total_Price, Waybills.Notify_Shipper_Shipping, Waybills.Notify_Shipper_Delivery, Waybills.Notify_Receiver_Shipping, Waybills.Notify_Receiver_Delivery, Waybills.Tracking_LastStatus, Waybills.Tracking_LastComment, Waybills.Tracking_LastLocation, Waybills.Tracking_LastActionDate, Waybills.Tracking_Pieces, Waybills.Tracking_DeliveredTo, Waybills.Import_Batch_Name, Waybills.Last_Modified, Waybills.TS, Waybills.Dimensions, Waybills.PriceCurrency, Waybills.CollectionGUID, Waybills.Rcpt_LookupRef, Waybills.ProductGroupName, Waybills.ProductName, Waybills.ReceiverCountryName, Manifests.Name AS ManifestName FROM Waybills LEFT JOIN Manifests ON Manifests.ID = Waybills.Manifest_ID
$
CREATE TABLE Accounts (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Name nvarchar(100) NOT NULL, Number varchar(20) NOT NULL, DOM_ARCC bit NOT NULL, EXP_ARCC bit NOT NULL, DOM_ASCC bit NOT NULL, EXP_ASCC bit NOT NULL, DOM_ThrdParty bit NOT NULL, EXP_ThrdParty bit NOT NULL, Entity varchar(10) NULL, CountryCode char(2) NULL)
$
CREATE TABLE WaybillsRanges (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Product char(3) NOT NULL, FromWaybill bigint NOT NULL, ToWaybill bigint NOT NULL, CurrentWaybill bigint NOT NULL, LastUsed datetime NULL, Ts datetime NULL)
$
CREATE TABLE CommInvoices (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Invoice_No varchar(50) NULL, Waybill_ID int NOT NULL, Export_Reason nvarchar(255) NULL, Invoice_Currency char(3) NULL, Invoice_Date datetime NULL, VAT_EIN_TAX_ID varchar(50) NULL)
$
CREATE TABLE CommInvoiceItems (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Invoice_ID int NOT NULL, Description nvarchar(255) NULL, Quantity real NULL, Unit_Type varchar(20) NULL, Unit_Price real NULL, Manuf_Country char(2) NULL, HsCode varchar(20) NULL)
$
CREATE TABLE CitiesCorrections (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, CountryCode char(2) NOT NULL, InvalidCityName nvarchar(100) NOT NULL, ValidCityName nvarchar(255) NOT NULL)
$
CREATE INDEX IX_CountryCodeInvalidCityName ON CitiesCorrections (CountryCode ASC, InvalidCityName ASC)
$
CREATE TABLE Pickup (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Cancelled bit NULL, CollectionGUID uniqueidentifier NULL, instructions nvarchar(255) NULL, Pickup_Email varchar(100) NULL, Pickup_Mobile varchar(25) NULL, acct_no varchar(20) NULL, Pickup_Company nvarchar(100) NULL, Pickup_Contact nvarchar(100) NULL, Pickup_Address1 nvarchar(100) NULL, Pickup_Address2 nvarchar(100) NULL, Pickup_Phone varchar(25) NULL, Pickup_TelExt varchar(10) NULL, Pickup_City varchar(100) NULL, Pickup_Zip varchar(30) NULL, Pickup_State varchar(100) NULL, Pickup_Country char(2) NULL, Pickup_Date datetime NULL, Pickup_Area varchar(100) NULL, Pickup_Time datetime NULL, Closure_Time datetime NULL, Collection_Reference varchar(50) NULL, Ts datetime NULL, Vehicle_Type int NULL, DefaultPickup bit NULL)
$
CREATE TABLE Pickup_Locations (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Location_Name nvarchar(100) NOT NULL)
$
CREATE TABLE Vehicles (ID int NOT NULL PRIMARY KEY, Vehicle_Type varchar(50) NOT NULL)
$
CREATE TABLE ShipperReferences (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Text nvarchar(255) NOT NULL)
$
CREATE TABLE CommodityList (Commodity_ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Commodity_Name nvarchar(100) NOT NULL)
$
CREATE TABLE PaymentMethods (Method_Code varchar(2) NOT NULL PRIMARY KEY, Method_Description varchar(50) NOT NULL)
$
CREATE TABLE WeightUnits (UnitName varchar(2) NOT NULL PRIMARY KEY, VolumeUnit varchar(2) NOT NULL)
$
CREATE TABLE RoadFreightSettings (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, AccountEntity varchar(10) NOT NULL)
$
CREATE TABLE ScanToPrintFields (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, FieldName varchar(50) NOT NULL, DisplayName varchar(50) NOT NULL)
$
CREATE TABLE ScanToPrintVoiceFields (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, FieldName varchar(50) NOT NULL, DisplayName varchar(50) NOT NULL)
$
CREATE TABLE BulkUpdateFields (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, FieldName varchar(50) NOT NULL, DisplayName varchar(50) NOT NULL, DataType int NOT NULL, Length int NOT NULL)
$
CREATE TABLE Templates (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, ImportType int NOT NULL, Name nvarchar(100) NOT NULL, DataSourceType int NOT NULL, FileName nvarchar(1000) NULL, HasHeader bit NOT NULL, SourceTableName nvarchar(255) NULL, DelimiterCharacter varchar(5) NULL, QualifierCharacter varchar(5) NULL, EscapeCharacter varchar(5) NULL, Hidden bit NOT NULL, IsScanToPrint bit NOT NULL)
$
CREATE TABLE TemplatesDetails (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, TemplateID int NOT NULL, UserSuppliedValue nvarchar(255) NULL, SourceFieldName nvarchar(255) NULL, FieldName varchar(50) NOT NULL, FieldID int NULL, FieldCategoryID int NULL)
$
CREATE TABLE TemplatesConditions (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, TemplateID int NOT NULL, FieldName varchar(50) NOT NULL, DataType varchar(20) NULL)
$
CREATE TABLE ImportFieldDefinitions (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, ImportType tinyint NOT NULL, FieldName varchar(50) NOT NULL, DisplayName varchar(50) NOT NULL, Required bit NOT NULL, EditorType tinyint NOT NULL, Sequence int NULL, Category varchar(50) NOT NULL, Prefix varchar(50) NULL, DataType varchar(20) NOT NULL)
$
CREATE TABLE ImportPlugins (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Name varchar(100) NOT NULL, ClassName varchar(250) NOT NULL, FileFilter varchar(250) NULL, ImportTypes varchar(50) NULL, RequiredProperties varchar(250) NULL, RequireTableSelection bit NOT NULL)
$
CREATE TABLE Users (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, User_Name nvarchar(100) NOT NULL, User_Login varchar(50) NOT NULL, Password varchar(100) NULL, Active bit NOT NULL, Group_ID int NOT NULL, IsSystemUser bit NOT NULL)
$
CREATE TABLE UserGroups (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Group_Name nvarchar(100) NOT NULL, Group_Description nvarchar(255) NULL, Group_IsSystem bit NOT NULL)
$
CREATE TABLE Modules (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Text varchar(100) NOT NULL)
$
CREATE TABLE Permissions (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Text varchar(255) NOT NULL, Module_ID int NOT NULL)
$
CREATE TABLE UserGroupsPermissions (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Group_ID int NOT NULL, Permission_ID int NOT NULL, Checked bit NOT NULL)
$
CREATE TABLE LoggedInUsers (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, UserName varchar(50) NOT NULL, MachineName varchar(100) NOT NULL, IPAddress varchar(50) NULL)
$
CREATE TABLE UpgradeTasks (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, ComponentGuid uniqueidentifier NULL, Status int NOT NULL, CurrentVersion int NOT NULL, AvailableVersion int NOT NULL, ComponentType int NOT NULL, ComponentName varchar(100) NULL, ComponentSize bigint NULL, FileHash varchar(100) NULL)
$
-- First rows. IDENTITY keys are left to the engine, so rows get 1, 2, 3... in the order written.
-- DBs: one row per database file, ID and ComponentType as in Enums.ComponentTypeEnum; Main at 6003.
INSERT INTO DBs (ComponentType, Name, FileName, Description, Version) VALUES (1, 'Main', 'Main.dat', 'Main database', 6003)
$
INSERT INTO DBs (ComponentType, Name, FileName, Description, Version) VALUES (2, 'AddressBook', 'AddressBook.dat', 'AddressBook database', 6003)
$
INSERT INTO DBs (ComponentType, Name, FileName, Description, Version) VALUES (3, 'Global', 'Global.dat', 'Global database', 6003)
$
INSERT INTO DBs (ComponentType, Name, FileName, Description, Version) VALUES (4, 'Local', 'Local.dat', 'Local database', 6003)
$
INSERT INTO DBs (ComponentType, Name, FileName, Description, Version) VALUES (5, 'RegionA', 'RegionA.dat', 'RegionA database', 6003)
$
INSERT INTO DBs (ComponentType, Name, FileName, Description, Version) VALUES (6, 'RegionB', 'RegionB.dat', 'RegionB database', 6003)
$
INSERT INTO DBs (ComponentType, Name, FileName, Description, Version) VALUES (7, 'RegionC', 'RegionC.dat', 'RegionC database', 6003)
$
INSERT INTO DBs (ComponentType, Name, FileName, Description, Version) VALUES (8, 'RegionD', 'RegionD.dat', 'RegionD database', 6003)
$
-- One settings row; WebServerName points the program at the web services on this machine.
INSERT INTO System_Settings (Program_Version, Default_Address_Book, UpgradeInProcess, AutoGenerateCommercialInvoice, DisableAutoManifest, ScanToPrintVoiceField, EnableVoice, QuickTourLink, WhatNewLink, IsShipperDepartmentRequired, QuadetroComSite, AllowEditCommInvoice, SecurityManagementPassword, GetLastTrackingUpdate, AlwaysPrintCommInvoice, Manifest_Copies, IsShipperRefRequired, IsConsigneeRefRequired, IsShipmentRefRequired, ManifestToFile_EmailTo, ManifestToFile_EmailSubject, ManifestToFile_EmailBody, Manifest_Printer, Customer_Email, ManifestPrintPrompt, Station_ID, Country_Code, Customer_AcctNo, Default_Wgt, Default_Unit, Default_Currency, Default_Commodity_Description, Default_Pay_Method, Waybill_Form, Waybill_Copies, Waybill_Printer, Print_Prompt, Pickup_Prompt, CommInv_Prompt, Apply_Security, Internet_DUN, Internet_LAN, DUN_UserName, DUN_Password, Use_DefaultProxy, Proxy_ServerName, Domestic_Services, MaxExpInStock, MaxDomInStock, KeepLastShipper, ReferenceRequired, DeletingPrintedWaybills, CheckSaveToAddress, WebServerName, WebServerSecureConnection, PromptPickupUponManifest, Default_VolUnit, AutoUpgradeCheck, Def_Dom_Product, Def_Exp_Product, Manifest_Form, PrintUponSaving) VALUES (6048, 2, 0, 0, 0, '', 0, '', '', 0, '', 1, '', 0, 0, 1, 0, 0, 0, '', 'Manifest', '', '', '', 0, 'AMM', 'JO', '', 0.5, 'KG', 'USD', 'Documents', 'P', 'AWBLaser', 1, '', 0, 0, 0, 0, '', 1, '', '', 1, '', '', 100, 100, 0, 0, 0, 0, '127.0.0.1', 0, 0, 'CM', 0, 'ONP', 'PDX', 'ManifestPrintOut', 0)
$
INSERT INTO UserGroups (Group_Name, Group_Description, Group_IsSystem) VALUES ('Administrators', 'Every permission', 1)
$
-- Without a password the login accepts any (UserService.ValidatePassword).
INSERT INTO Users (User_Name, User_Login, Password, Active, Group_ID, IsSystemUser) VALUES ('Administrator', 'admin', '', 1, 1, 1)
$
INSERT INTO Modules (Text) VALUES ('General')
$
INSERT INTO Modules (Text) VALUES ('Address Book')
$
INSERT INTO Modules (Text) VALUES ('Shipments')
$
INSERT INTO Modules (Text) VALUES ('Shipment Log')
$
INSERT INTO Modules (Text) VALUES ('Pickups')
$
INSERT INTO Modules (Text) VALUES ('Tracking')
$
INSERT INTO Modules (Text) VALUES ('Settings')
$
-- Permissions 1 to 48 in the order of Enums.PermissionEnum; the upgrade adds 49 and 50.
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to use the Check for Upgrades feature', 1)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to use the Rate Calculator feature', 1)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to add new Address Book', 2)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to edit an existing Address Book', 2)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to delete an existing Address Book', 2)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to import data into the Address Book', 2)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to export data from the Address Book', 2)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to backup the Address Book', 2)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to restore the Address Book', 2)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to add new shipment', 3)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to edit an existing shipment', 3)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to delete an existing shipment', 3)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to duplicate shipments', 3)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to print shipments', 3)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to preview shipments', 3)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to import data', 3)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to export data', 3)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to manifest waybills online', 4)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to manifest waybills to file (offline)', 4)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to price shipment', 3)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to add and edit commercial invoices', 3)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to export manifested shipments data', 4)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to print list', 4)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to preview the manifest', 4)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to preview manifested shipments', 4)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to submit pickup', 5)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to cancel pickup', 5)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to track by date', 6)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to track by reference', 6)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to track by shipments numbers', 6)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to export tracking data', 6)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to manage the application settings', 7)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to manage the shipments defaults', 7)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to manage the pickup defaults', 7)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to manage the commodities and shipper references', 7)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to refresh stock', 7)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to manage accounts', 7)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to reinitialize the registration process', 7)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to manage security', 7)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to backup the database', 7)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to restore the database', 7)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to change the location of the database', 7)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to compact and repair the database', 7)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to manage the connection settings', 7)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to view the systems information', 7)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to use the Scan to Print feature', 3)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to manage the Scan to Print settings', 7)
$
INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to use the bulk Update feature', 3)
$
INSERT INTO UserGroupsPermissions (Group_ID, Permission_ID, Checked) SELECT 1, ID, 1 FROM Permissions ORDER BY ID
$
-- Import plugins: ClassName is read by Type.GetType, so it names the plugins' assembly; ImportTypes lists the quoted import types (1 waybills, 2 address book). Scan to print takes the plugin with ID 5 (BaseImportForm), ODBC, the one that reads a row by a condition.
INSERT INTO ImportPlugins (Name, ClassName, FileFilter, ImportTypes, RequiredProperties, RequireTableSelection) VALUES ('Microsoft Excel', 'Elsazo.ClientApps.ClickToShip.ImportPlugins.ExcelImport, ClickToShipImportPlugins', 'Excel files (*.xls;*.xlsx)|*.xls;*.xlsx', '"1","2"', 'FilePath', 1)
$
INSERT INTO ImportPlugins (Name, ClassName, FileFilter, ImportTypes, RequiredProperties, RequireTableSelection) VALUES ('Text File', 'Elsazo.ClientApps.ClickToShip.ImportPlugins.TextImport, ClickToShipImportPlugins', 'Text files (*.txt;*.csv)|*.txt;*.csv', '"1","2"', 'FilePath,Delimiter', 0)
$
INSERT INTO ImportPlugins (Name, ClassName, FileFilter, ImportTypes, RequiredProperties, RequireTableSelection) VALUES ('Microsoft Outlook Contacts', 'Elsazo.ClientApps.ClickToShip.ImportPlugins.Outlook12Import, ClickToShipImportPlugins', '', '"2"', '', 0)
$
INSERT INTO ImportPlugins (Name, ClassName, FileFilter, ImportTypes, RequiredProperties, RequireTableSelection) VALUES ('ClickToShip 4 Address Book', 'Elsazo.ClientApps.ClickToShip.ImportPlugins.ClickToShip4Import, ClickToShipImportPlugins', '', '"2"', 'Server Name', 0)
$
INSERT INTO ImportPlugins (Name, ClassName, FileFilter, ImportTypes, RequiredProperties, RequireTableSelection) VALUES ('ODBC Data Source', 'Elsazo.ClientApps.ClickToShip.ImportPlugins.ODBCImport, ClickToShipImportPlugins', '', '"1","2"', 'Data Source Name', 1)
$
INSERT INTO PaymentMethods (Method_Code, Method_Description) VALUES ('P', 'Prepaid')
$
INSERT INTO PaymentMethods (Method_Code, Method_Description) VALUES ('C', 'Collect')
$
INSERT INTO PaymentMethods (Method_Code, Method_Description) VALUES ('3', 'Third Party')
$
INSERT INTO WeightUnits (UnitName, VolumeUnit) VALUES ('KG', 'CM')
$
INSERT INTO WeightUnits (UnitName, VolumeUnit) VALUES ('LB', 'IN')
$
INSERT INTO Vehicles (ID, Vehicle_Type) VALUES (1, 'Car')
$
INSERT INTO Vehicles (ID, Vehicle_Type) VALUES (2, 'Van')
$
INSERT INTO Vehicles (ID, Vehicle_Type) VALUES (3, 'Truck')
$
INSERT INTO Pickup_Locations (Location_Name) VALUES ('Reception')
$
INSERT INTO Pickup_Locations (Location_Name) VALUES ('Mail room')
$
INSERT INTO Pickup_Locations (Location_Name) VALUES ('Warehouse')
$
INSERT INTO CommodityList (Commodity_Name) VALUES ('Documents')
$
INSERT INTO CommodityList (Commodity_Name) VALUES ('Samples')
$
-- Voice fields of scan to print (frmShipmentDefaults, frmScanToPrint): FieldName names the WaybillRecord property that is read aloud.
INSERT INTO ScanToPrintVoiceFields (FieldName, DisplayName) VALUES ('Rcpt_Name', 'Receiver name')
$
INSERT INTO ScanToPrintVoiceFields (FieldName, DisplayName) VALUES ('Rcpt_City', 'Receiver city')
$
INSERT INTO ScanToPrintVoiceFields (FieldName, DisplayName) VALUES ('Waybill_No', 'Waybill number')
$
-- Search fields of scan to print's ClickToShip source (frmScanToPrint): FieldName names the WaybillRecord property the scanned value is matched against.
INSERT INTO ScanToPrintFields (FieldName, DisplayName) VALUES ('Waybill_No', 'Waybill number')
$
INSERT INTO ScanToPrintFields (FieldName, DisplayName) VALUES ('Waybill_Ref', 'Waybill reference')
$
-- E-mail notification fields that the pending grid's bulk update sets (frmBulkUpdate): FieldName names the WaybillRecord property, DataType 1 text, 2 a check box.
INSERT INTO BulkUpdateFields (FieldName, DisplayName, DataType, Length) VALUES ('Rcpt_Email', 'Receiver e-mail', 1, 50)
$
INSERT INTO BulkUpdateFields (FieldName, DisplayName, DataType, Length) VALUES ('Shpr_Email', 'Shipper e-mail', 1, 50)
$
INSERT INTO BulkUpdateFields (FieldName, DisplayName, DataType, Length) VALUES ('Notify_Shipper_Shipping', 'Notify shipper on shipping', 2, 1)
$
INSERT INTO BulkUpdateFields (FieldName, DisplayName, DataType, Length) VALUES ('Notify_Shipper_Delivery', 'Notify shipper on delivery', 2, 1)
$
INSERT INTO BulkUpdateFields (FieldName, DisplayName, DataType, Length) VALUES ('Notify_Receiver_Shipping', 'Notify receiver on shipping', 2, 1)
$
INSERT INTO BulkUpdateFields (FieldName, DisplayName, DataType, Length) VALUES ('Notify_Receiver_Delivery', 'Notify receiver on delivery', 2, 1)
