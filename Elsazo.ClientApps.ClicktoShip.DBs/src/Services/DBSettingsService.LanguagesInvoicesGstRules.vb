' Runs one-time schema and seed-data migration steps on the application database. Each private
' shared method takes a DBMain and sends raw SQL through DBMain.DB.ExecuteNonQuery, one statement
' after another. Most steps add columns to Waybills, Accounts, System_Settings or the
' import/export tables with a three-step pattern: add the column as nullable, fill every existing
' row, then alter it to NOT NULL, so tables that already hold rows can gain a required column.
' Other steps register import and export field definitions, seed languages, and create and later
' reshape the GstRules table. None of the steps checks whether its change already exists, so each
' can run only once, and their order matters: the GstRules steps after GSTDbChanges assume the
' column layout that earlier steps left behind.
Imports Elsazo.ClientApps.ClicktoShip.DBs.Enums
Imports Elsazo.ClientApps.ClicktoShip.DBs.Entities
Imports Elsazo.ClientApps.Lib.Framework.Utilities
Imports Elsazo.ClientApps.Lib.Framework.ComponentModel.Interfaces

Namespace Services


    ''' <summary>
    ''' A service that provides functionality for initializing and
    ''' dbChecks bases on closed/open application changes
    ''' </summary>
    Partial Public Class DBSettingsService

        ''' <summary>
        ''' Chinese And Georgian Languages DB Changes
        ''' </summary>
        Private Shared Sub ChineseAndGeorgianLanguagesDBChanges(DBMain As DBMain)
            'Add Chinese and Georgian Languages
            DBMain.DB.ExecuteNonQuery("INSERT INTO Languages (ID, Code, Description, ResourceName) VALUES (3, 'zh', '中文', 'chinese_16')")
            ' Both languages get fixed IDs 3 and 4 and fill the same four columns (ID, Code,
            ' Description, ResourceName) that the Turkish step later fills by position. Because
            ' the IDs are hard-coded, running this step a second time tries to insert the same IDs
            ' again.
            DBMain.DB.ExecuteNonQuery("INSERT INTO Languages (ID, Code, Description, ResourceName) VALUES (4, 'ka', 'ქართული', 'georgia_16')")
        End Sub


        ''' <summary>
        ''' Services Import Field Validator DB Changes
        ''' </summary>
        Private Shared Sub ServicesImportFieldValidatorDBChanges(DBMain As DBMain)
            'Set Services ImportFieldDefinition Validator
            DBMain.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET ValidatorClassName = 'ServicesValidator', PerformValidationLogicBeforeImporting = 1 WHERE FieldName = 'Services'")
            ' TemplatesDetails carries its own ValidatorClassName and
            ' PerformValidationLogicBeforeImporting columns keyed by FieldName, so both tables are
            ' updated the same way. Updating only ImportFieldDefinitions would leave the two
            ' tables disagreeing about how the Services field is validated.
            DBMain.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET ValidatorClassName = 'ServicesValidator', PerformValidationLogicBeforeImporting = 1 WHERE FieldName = 'Services'")
        End Sub
        ''' <summary>
        ''' Auto Manifesting After PRinting DB Changes
        ''' </summary>
        Private Shared Sub AutoManifestingAfterPrintingDBChanges(DbMain As DBMain)
            'Add EnableAutoManifestingAfterPrinting field in System_Settings
            DbMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD EnableAutoManifestingAfterPrinting BIT NULL")
            ' Adding a NOT NULL column without a default fails on a table that already has rows.
            ' So the column is first added as nullable, every settings row is set to 0 here, and
            ' only then is it tightened. Reversing the last two statements would make the ALTER
            ' fail on the NULLs.
            DbMain.DB.ExecuteNonQuery("UPDATE System_Settings SET EnableAutoManifestingAfterPrinting = 0")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN EnableAutoManifestingAfterPrinting BIT Not NULL")
        End Sub
        ''' <summary>
        ''' Update Commercial Invoice Prompt preference
        ''' </summary>
        Private Shared Sub UpdateCommercialInvoicePrompt(DbMain As DBMain)
            'Update Commercial Invoice Prompt preference
            DbMain.DB.ExecuteNonQuery("UPDATE System_Settings SET CommInv_Prompt = 1")

        End Sub
        ''' <summary>
        ''' Add fields ShieldAmount, ShieldCurrency to waybill table. Add two new ImportFieldDefinitions and ExportFieldDefinitions
        ''' </summary>
        ''' <param name="DbMain"></param>
        Private Shared Sub NewShieldLogic(DbMain As DBMain)
            'Add ShieldAmount and ShieldCurrency fields in Waybills
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Waybills ADD ShieldAmount REAL NULL")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Waybills ADD ShieldCurrency CHAR(3) NULL")
            ' Both shield columns are added before either is filled. Every existing waybill then
            ' gets a neutral amount of 0 and an empty currency, which the two NOT NULL alters
            ' below depend on.
            DbMain.DB.ExecuteNonQuery("UPDATE Waybills SET ShieldAmount = 0")
            DbMain.DB.ExecuteNonQuery("UPDATE Waybills SET ShieldCurrency = ''")
            ' These tighten the columns only after the backfill above. A waybill row still holding
            ' NULL in either column would make the matching ALTER fail.
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Waybills ALTER COLUMN ShieldAmount REAL Not NULL")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Waybills ALTER COLUMN ShieldCurrency CHAR(3) Not NULL")
            'Add ShieldAmount, ShieldCurrency to ImportFieldDefinitions
            DbMain.DB.ExecuteNonQuery("INSERT ImportFieldDefinitions(Id, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (57, 1, 'ShieldAmount', 0, 9, 0, '', 'Number', '', 0, '', 0, '', 5)")
            ' Unlike the ShieldAmount row above it (editor type 9, data type Number, no
            ' validation), this row sets the validation flag to 1 and names
            ' ShieldCurrencyValidator. Across every ImportFieldDefinitions row in this file, the
            ' flag is 1 exactly when a validator class name is given and 0 with an empty name
            ' otherwise.
            DbMain.DB.ExecuteNonQuery("INSERT ImportFieldDefinitions(Id, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (58, 1, 'ShieldCurrency', 0, 4, 0, '', 'Text', '', 1, 'ShieldCurrencyValidator', 0, '', 5)")
            'Add ShieldAmount, ShieldCurrency to ExportFieldDefinitions
            DbMain.DB.ExecuteNonQuery("INSERT INTO ExportFieldDefinitions(ID, ExportTypeID, FieldName, FieldCategoryID) VALUES (76, 1, 'ShieldAmount', 5)")
            ' IDs 76 and 77 are hard-coded, and later steps here take 78 through 87, so a new
            ' definition needs an ID outside that range. The following block acts only when
            ' template 1 is still the type-1 "Default (All Fields)" template. It deletes all of
            ' that template's detail rows and re-inserts one row per type-1 definition, so these
            ' inserts must run first to be included. For example, if 70 type-1 definitions exist
            ' at that point, template 1 ends with exactly 70 details, whatever it held before.
            DbMain.DB.ExecuteNonQuery("INSERT INTO ExportFieldDefinitions(ID, ExportTypeID, FieldName, FieldCategoryID) VALUES (77, 1, 'ShieldCurrency', 5)")
            'Add new fields ShieldAmount, ShieldCurrency to Export Template "All Fields" if exists
            DbMain.DB.ExecuteNonQuery("IF (EXISTS(SELECT 1 FROM ExportTemplates WHERE ID = 1 And ExportTypeID = 1 And Name = 'Default (All Fields)')) BEGIN " &
                                      "     DELETE From ExportTemplateDetails Where ExportTemplateID = 1; " & vbTab &
                                      "    INSERT INTO ExportTemplateDetails (ExportTemplateID,ExportfieldDefinitionID) " &
                                      "     SELECT 1, ID FROM ExportFieldDefinitions WHERE ExportTypeID = 1; END ")
            ' Widens Pickup.Instructions to 1000 characters and leaves it nullable. It touches no
            ' shield data, but it runs only as part of this step.
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Pickup ALTER COLUMN Instructions NVARCHAR(1000) NULL")
        End Sub

        ''' <summary>
        ''' Cities Corrections DB Changes
        ''' </summary>
        Private Shared Sub CitiesCorrectionsDbChanges(DbMain As DBMain)
            'add column Type INT to current CitiesCorrections table
            DbMain.DB.ExecuteNonQuery("ALTER TABLE CitiesCorrections ADD [Type] INT NULL")
            ' Every correction that existed before this step is given Type 2, so the NOT NULL
            ' alter that follows succeeds. After that, any new row must supply a Type.
            DbMain.DB.ExecuteNonQuery("UPDATE CitiesCorrections SET [Type] = 2")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE CitiesCorrections ALTER COLUMN [Type] INT Not NULL")
            'Add Country Codes Table
            DbMain.DB.ExecuteNonQuery("CREATE TABLE CountriesCodes(Code Char(2) Not NULL PRIMARY KEY, Iso Char(3) Not NULL, InternationalCallingPrefix smallint Not NULL)")
            'Add LastCitiesCorrectionsRefresh to system_settings
            DbMain.DB.ExecuteNonQuery("ALTER TABLE system_settings ADD LastCitiesCorrectionsRefresh DATETIME NULL")
            ' Existing settings rows get a fixed literal timestamp so the next statement can make
            ' the column NOT NULL. Code that compares against LastCitiesCorrectionsRefresh will
            ' see that literal until a refresh writes a real time.
            DbMain.DB.ExecuteNonQuery("UPDATE system_settings  SET LastCitiesCorrectionsRefresh = '2017-01-01'")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE system_settings ALTER COLUMN LastCitiesCorrectionsRefresh DATETIME Not NULL")
        End Sub

        ''' <summary>
        ''' Export Fields Ordering Changes
        ''' </summary>
        ''' <param name="DbMain"></param>
        Private Shared Sub ExportFieldsOrderingChanges(DbMain As DBMain)
            'Add New ExportFields Total_Price, PriceCurrency
            DbMain.DB.ExecuteNonQuery("INSERT INTO ExportFieldDefinitions VALUES (78, 1, 'Total_Price', 5)")
            ' These inserts give no column list, so the four values bind by column position. They
            ' work only while ExportFieldDefinitions keeps the order ID, ExportTypeID, FieldName,
            ' FieldCategoryID used explicitly in the shield step.
            DbMain.DB.ExecuteNonQuery("INSERT INTO ExportFieldDefinitions VALUES (79, 1, 'PriceCurrency', 5)")
            'Add New Field IncludeSerialRowNumber to ExportTemplates Table
            DbMain.DB.ExecuteNonQuery("ALTER TABLE ExportTemplates ADD IncludeSerialRowNumber BIT NULL")
            ' Existing export templates get IncludeSerialRowNumber off and ExportOption 1, each
            ' through the same add, backfill, then NOT NULL sequence.
            DbMain.DB.ExecuteNonQuery("UPDATE ExportTemplates SET IncludeSerialRowNumber = 0")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE ExportTemplates ALTER COLUMN IncludeSerialRowNumber BIT NOT NULL")
            'Add New Field ExportOption
            DbMain.DB.ExecuteNonQuery("ALTER TABLE ExportTemplates ADD ExportOption INT NULL")
            DbMain.DB.ExecuteNonQuery("UPDATE ExportTemplates SET ExportOption = 1")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE ExportTemplates ALTER COLUMN ExportOption INT NOT NULL")
            'Add New Field FieldOrder
            DbMain.DB.ExecuteNonQuery("ALTER TABLE ExportTemplateDetails ADD FieldOrder INT NULL")
            ' Every existing detail row gets FieldOrder 0. A template with ten details therefore
            ' has all ten tied at 0, and this column alone sets no order among them until real
            ' values are written.
            DbMain.DB.ExecuteNonQuery("UPDATE ExportTemplateDetails SET FieldOrder = 0")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE ExportTemplateDetails ALTER COLUMN FieldOrder INT Not NULL")
            'Set new validator for all country fields
            DbMain.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions Set PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ReceiverCountryValidator' WHERE FieldName = 'Rcpt_Country'")
            ' Each of the three country fields gets its own validator in both
            ' ImportFieldDefinitions and TemplatesDetails: Rcpt_Country gets
            ' ReceiverCountryValidator, Shpr_Country gets ShipperCountryValidator, and
            ' Country_Code gets AddressCountryValidator. The validation flag is set to 1 alongside
            ' the name each time.
            DbMain.DB.ExecuteNonQuery("UPDATE TemplatesDetails Set PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ReceiverCountryValidator' WHERE FieldName = 'Rcpt_Country'")
            DbMain.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions Set PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ShipperCountryValidator' WHERE FieldName = 'Shpr_Country'")
            DbMain.DB.ExecuteNonQuery("UPDATE TemplatesDetails Set PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ShipperCountryValidator' WHERE FieldName = 'Shpr_Country'")
            DbMain.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions Set PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'AddressCountryValidator' WHERE FieldName = 'Country_Code'")
            DbMain.DB.ExecuteNonQuery("UPDATE TemplatesDetails Set PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'AddressCountryValidator' WHERE FieldName = 'Country_Code'")
            'Set new length for Rcpt_Ref and Shpr_Ref_No
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Waybills ALTER COLUMN Rcpt_Ref NVARCHAR(500) NULL")
            ' Both reference columns are widened to 500 characters and stay nullable, matching the
            ' ShipperReferences.Text width set at the end of this step.
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Waybills ALTER COLUMN Shpr_Ref_No NVARCHAR(500) NULL")
            'Drop ShipperReference Index
            DbMain.DB.ExecuteNonQuery("DROP Index IX_ShipperReference ON Waybills")
            ' The second index has a different name per provider: IX_Recipient on SQLServer and
            ' IX_RecipientReference on VistaDB. For any other ProviderType value, only
            ' IX_ShipperReference is dropped.
            If DbMain.ProviderType = DBProvider.SQLServer Then
                DbMain.DB.ExecuteNonQuery("DROP Index IX_Recipient ON Waybills")
            ElseIf DbMain.ProviderType = DBProvider.VistaDB Then
                DbMain.DB.ExecuteNonQuery("DROP Index IX_RecipientReference ON Waybills")
            End If
            'Set new field length
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN ExpShieldServices VARCHAR(255) Not NULL")
            ' Altering an existing column to NOT NULL requires that no Accounts row holds NULL in
            ' it. Unlike the add-and-backfill pattern elsewhere, nothing here fills these two
            ' columns first, so the statements rely on that already being true.
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN DomShieldServices VARCHAR(255) Not NULL")
            'Set new length for ShipperReferences Text
            DbMain.DB.ExecuteNonQuery("ALTER TABLE ShipperReferences ALTER COLUMN Text NVARCHAR(500) NOT NULL")
        End Sub

        ''' <summary>
        ''' Commercial Invoice Items DB Changes
        ''' </summary>
        ''' <param name="DbMain"></param>
        Private Shared Sub CommercialInvoiceItemsDbChanges(DbMain As DBMain)
            ' Adds CommInvoiceItems.Reference with the usual pattern: every existing item gets an
            ' empty reference before the column becomes NOT NULL.
            DbMain.DB.ExecuteNonQuery("ALTER TABLE CommInvoiceItems ADD Reference VARCHAR(50) NULL")
            DbMain.DB.ExecuteNonQuery("UPDATE CommInvoiceItems Set Reference = ''")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE CommInvoiceItems ALTER COLUMN Reference VARCHAR(50) Not NULL")

            'Add ConsiderCommercialItemsAsWaybillItems field to DB
            DbMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD ConsiderCommercialItemsAsWaybillItems BIT NULL")
            ' Every settings row starts with ConsiderCommercialItemsAsWaybillItems off, so
            ' existing installations keep their behavior until the setting is changed.
            DbMain.DB.ExecuteNonQuery("UPDATE System_Settings SET ConsiderCommercialItemsAsWaybillItems = 0")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN ConsiderCommercialItemsAsWaybillItems BIT Not NULL")
        End Sub
        ''' <summary>
        ''' SOS Link DbVhanges
        ''' </summary>
        ''' <param name="DbMain"></param>

        Private Shared Sub SOSLinkDbChanges(DbMain As DBMain)
            'Create SOS_URL field
            DbMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD SOSLink NVARCHAR(255) NULL")
            ' Every settings row is seeded with the same fixed address. Unlike most settings
            ' columns in this file, SOSLink is never tightened and stays nullable.
            DbMain.DB.ExecuteNonQuery("UPDATE System_Settings SET SOSLink = 'https://www.carrier.example/order-supplies/submit-order-supplies'")
        End Sub

        ''' <summary>
        ''' GST DbVhanges
        ''' </summary>
        ''' <param name="DbMain"></param>
        Private Shared Sub GSTDbChanges(DbMain As DBMain)
            'Add TaxPaid, ShipperTaxID, ConsigneeTaxID, InvoiceNumber, InvoiceDate, TaxAmount fields to Waybills table
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Waybills ADD TaxPaid BIT NULL")
            ' Each of the six GST columns on Waybills gets its own add, backfill, NOT NULL
            ' sequence. Existing waybills end with TaxPaid 0, the four text fields empty, and
            ' TaxAmount 0.
            DbMain.DB.ExecuteNonQuery("UPDATE Waybills SET TaxPaid = 0")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Waybills ALTER COLUMN TaxPaid BIT Not NULL")

            DbMain.DB.ExecuteNonQuery("ALTER TABLE Waybills ADD ShipperTaxID NVARCHAR(50) NULL")
            DbMain.DB.ExecuteNonQuery("UPDATE Waybills SET ShipperTaxID = ''")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Waybills ALTER COLUMN ShipperTaxID NVARCHAR(50) Not NULL")

            DbMain.DB.ExecuteNonQuery("ALTER TABLE Waybills ADD ConsigneeTaxID NVARCHAR(50) NULL")
            DbMain.DB.ExecuteNonQuery("UPDATE Waybills SET ConsigneeTaxID = ''")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Waybills ALTER COLUMN ConsigneeTaxID NVARCHAR(50) Not NULL")

            DbMain.DB.ExecuteNonQuery("ALTER TABLE Waybills ADD InvoiceNumber NVARCHAR(50) NULL")
            DbMain.DB.ExecuteNonQuery("UPDATE Waybills SET InvoiceNumber = ''")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Waybills ALTER COLUMN InvoiceNumber NVARCHAR(50) Not NULL")

            ' InvoiceDate is stored as NVARCHAR(50) text, not as a date type, and existing rows
            ' hold an empty string. Its import definition below attaches InvoiceDateValidator to
            ' check incoming values.
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Waybills ADD InvoiceDate NVARCHAR(50) NULL")
            DbMain.DB.ExecuteNonQuery("UPDATE Waybills SET InvoiceDate = ''")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Waybills ALTER COLUMN InvoiceDate NVARCHAR(50) Not NULL")

            DbMain.DB.ExecuteNonQuery("ALTER TABLE Waybills ADD TaxAmount REAL NULL")
            DbMain.DB.ExecuteNonQuery("UPDATE Waybills SET TaxAmount = 0")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Waybills ALTER COLUMN TaxAmount REAL Not NULL")

            'Create Export Fields
            DbMain.DB.ExecuteNonQuery("INSERT INTO ExportFieldDefinitions VALUES (80, 1, 'ShipperTaxID', 5)")
            ' IDs 80 to 85 export the six new waybill columns with type 1 and category 5, the same
            ' type and category used by the other export definitions in this file. They bind by
            ' position like the earlier positional inserts.
            DbMain.DB.ExecuteNonQuery("INSERT INTO ExportFieldDefinitions VALUES (81, 1, 'ConsigneeTaxID', 5)")
            DbMain.DB.ExecuteNonQuery("INSERT INTO ExportFieldDefinitions VALUES (82, 1, 'InvoiceNumber', 5)")
            DbMain.DB.ExecuteNonQuery("INSERT INTO ExportFieldDefinitions VALUES (83, 1, 'InvoiceDate', 5)")
            DbMain.DB.ExecuteNonQuery("INSERT INTO ExportFieldDefinitions VALUES (84, 1, 'TaxPaid', 5)")
            DbMain.DB.ExecuteNonQuery("INSERT INTO ExportFieldDefinitions VALUES (85, 1, 'TaxAmount', 5)")

            'Create GstRules
            DbMain.DB.ExecuteNonQuery("CREATE TABLE GstRules( [Id] [Int] Not NULL PRIMARY KEY, [Type] [Int] Not NULL, [WaybillObjectPropertyName] [varchar](255) Not NULL, [WaybillObjectPropertyValue] [varchar](255) Not NULL, [Priority] [Int] NULL, [AdditionalPropertiesFormName] [varchar](255) NOT NULL, [AdditionalPropertiesValidatorName] [varchar](255) NOT NULL)")

            ' GstRules.Id is a plain primary key, not an identity, so every insert supplies its
            ' own Id. Rule 1 matches Shpr_Country equal to 'IN' with priority 1 and names both a
            ' form type and a validator type as full type-name strings. Rule 2 matches
            ' Rcpt_Country equal to 'AU' with priority 2 and an empty validator name.
            DbMain.DB.ExecuteNonQuery("INSERT INTO GstRules VALUES (1, 1, 'Shpr_Country', 'IN', 1, 'Elsazo.ClientApps.ClickToShip.Application.frmAdditionalProperties_IN', 'Elsazo.ClientApps.ClickToShip.Lib.GstRulesValidators.GstRuleValidator_IN')")
            DbMain.DB.ExecuteNonQuery("INSERT INTO GstRules VALUES (2, 2, 'Rcpt_Country', 'AU', 2, 'Elsazo.ClientApps.ClickToShip.Application.frmAdditionalProperties_AU', '')")

            'Create Import Fields
            DbMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions VALUES (59, 1, 'ShipperTaxID', 0, 1, 0, '', 'Text', '', 0, '', 0, '', 5)")
            ' These positional inserts supply all 14 ImportFieldDefinitions columns in the order
            ' listed in the shield step: for example, 59, type 1, 'ShipperTaxID', not required,
            ' editor 1, sequence 0, empty prefix, 'Text', no related fields, no validation, no
            ' validator, no mapper, no mapper class, category 5.
            DbMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions VALUES (60, 1, 'ConsigneeTaxID', 0, 1, 0, '', 'Text', '', 0, '', 0, '', 5)")
            DbMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions VALUES (61, 1, 'InvoiceNumber', 0, 1, 0, '', 'Text', '', 0, '', 0, '', 5)")
            DbMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions VALUES (62, 1, 'InvoiceDate', 0, 3, 0, '', 'Text', '', 1, 'InvoiceDateValidator', 0, '', 5)")
            ' TaxPaid is imported as 'BOOL' with editor type 11 and TaxPaidValidator. TaxAmount
            ' below uses editor 9 and 'Number' without validation, the same settings as
            ' ShieldAmount.
            DbMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions VALUES (63, 1, 'TaxPaid', 0, 11, 0, '', 'BOOL', '', 1, 'TaxPaidValidator', 0, '', 5)")
            DbMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions VALUES (64, 1, 'TaxAmount', 0, 9, 0, '', 'Number', '', 0, '', 0, '', 5)")
        End Sub

        ''' <summary>
        ''' Turkish Language DbVhanges
        ''' </summary>
        ''' <param name="DbMain"></param>
        Private Shared Sub TurkishLanguageDbChanges(DbMain As DBMain)
            ' The four values bind by position to ID, Code, Description, ResourceName, continuing
            ' the fixed language IDs with 5.
            DbMain.DB.ExecuteNonQuery("INSERT INTO Languages VALUES (5, 'tr', 'Türk', 'turkish_16')")
        End Sub

        ''' <summary>
        ''' ShieldAllShipments DbVhanges
        ''' </summary>
        ''' <param name="DbMain"></param>
        Private Shared Sub ShieldAllShipmentsDbChanges(DbMain As DBMain)
            'Create ShieldAll fields in Accounts table
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD IsShieldAllExpShipmentsEnabled BIT NULL")
            ' The six Accounts columns are processed in three phases: all are added as nullable,
            ' then all are filled, then all are tightened. This gives the same result as the
            ' per-column sequence used elsewhere, as long as every UPDATE runs before any ALTER
            ' COLUMN.
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD ShieldAllExpShipmentsAmount REAL NULL")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD ShieldAllExpShipmentsCurrency VARCHAR(3) NULL")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD IsShieldAllDomShipmentsEnabled BIT NULL")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD ShieldAllDomShipmentsAmount REAL NULL")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD ShieldAllDomShipmentsCurrency VARCHAR(3) NULL")

            ' Each UPDATE has no WHERE clause, so every account gets the setting off, amount 0 and
            ' an empty currency for both the export and domestic variants.
            DbMain.DB.ExecuteNonQuery("UPDATE Accounts Set IsShieldAllExpShipmentsEnabled= 0")
            DbMain.DB.ExecuteNonQuery("UPDATE Accounts Set ShieldAllExpShipmentsAmount = 0")
            DbMain.DB.ExecuteNonQuery("UPDATE Accounts Set ShieldAllExpShipmentsCurrency = ''")
            DbMain.DB.ExecuteNonQuery("UPDATE Accounts Set IsShieldAllDomShipmentsEnabled = 0")
            DbMain.DB.ExecuteNonQuery("UPDATE Accounts Set ShieldAllDomShipmentsAmount = 0")
            DbMain.DB.ExecuteNonQuery("UPDATE Accounts Set ShieldAllDomShipmentsCurrency = ''")

            ' These succeed only because every row was filled above. An account inserted between
            ' the fill and these alters with a NULL value would make them fail.
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN IsShieldAllExpShipmentsEnabled BIT NOT NULL")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN ShieldAllExpShipmentsAmount REAL NOT NULL")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN ShieldAllExpShipmentsCurrency VARCHAR(3) NOT NULL")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN IsShieldAllDomShipmentsEnabled BIT NOT NULL")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN ShieldAllDomShipmentsAmount REAL NOT NULL")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN ShieldAllDomShipmentsCurrency VARCHAR(3) NOT NULL")
        End Sub

        ''' <summary>
        ''' GstRulesForJoAndSa DbChanges
        ''' </summary>
        ''' <param name="DbMain"></param>
        Private Shared Sub GstRulesForJoAndSaDbChanges(DbMain As DBMain)
            'Add GST Rules For Jordan and Saudi Arabia
            DbMain.DB.ExecuteNonQuery("ALTER TABLE GstRules DROP COLUMN WaybillObjectPropertyName")
            ' Dropping these two columns discards the country-matching values stored by rules 1
            ' and 2. Afterwards the table's columns are, in order, Id, Type, Priority,
            ' AdditionalPropertiesFormName, AdditionalPropertiesValidatorName, and then the
            ' ProcessorName column added next.
            DbMain.DB.ExecuteNonQuery("ALTER TABLE GstRules DROP COLUMN WaybillObjectPropertyValue")
            ' ProcessorName is added as nullable because rules 1 and 2 already exist. It is filled
            ' per rule below and tightened only at the end of this step.
            DbMain.DB.ExecuteNonQuery("ALTER TABLE GstRules ADD ProcessorName VARCHAR(255) NULL")

            ' The processor for each existing rule is set by its Id. Rule 2 keeps its empty
            ' validator name but gets a processor type name.
            DbMain.DB.ExecuteNonQuery("UPDATE GstRules SET ProcessorName = 'Elsazo.ClientApps.ClickToShip.Lib.GstRulesProcessors.GstRuleProcessor_IN' WHERE ID = 1")

            DbMain.DB.ExecuteNonQuery("UPDATE GstRules SET ProcessorName = 'Elsazo.ClientApps.ClickToShip.Lib.GstRulesProcessors.GstRuleProcessor_AU' WHERE ID = 2")

            ' The values bind by position to the reshaped layout. For rule 3 that gives Id 3, Type
            ' 2, Priority 2, the SA form name, an empty validator name, and the SA processor name.
            ' Rules 3 and 4 supply ProcessorName directly, so they need no later UPDATE.
            DbMain.DB.ExecuteNonQuery("INSERT INTO GstRules VALUES (3, 2, 2, 'Elsazo.ClientApps.ClickToShip.Application.frmAdditionalProperties_SA', '', 'Elsazo.ClientApps.ClickToShip.Lib.GstRulesProcessors.GstRuleProcessor_SA')")
            DbMain.DB.ExecuteNonQuery("INSERT INTO GstRules VALUES (4, 2, 2, 'Elsazo.ClientApps.ClickToShip.Application.frmAdditionalProperties_JO', '', 'Elsazo.ClientApps.ClickToShip.Lib.GstRulesProcessors.GstRuleProcessor_JO')")

            ' The alter succeeds only if every GstRules row has a ProcessorName. That holds when
            ' the table contains just rules 1 to 4; any other existing row would still be NULL and
            ' make it fail.
            DbMain.DB.ExecuteNonQuery("ALTER TABLE GstRules ALTER COLUMN ProcessorName VARCHAR(255) NOT NULL")
        End Sub

        ''' <summary>
        ''' GST Rules For Tunisia DbVhanges
        ''' </summary>
        ''' <param name="DbMain"></param>
        Private Shared Sub GstRulesForTnDbChanges(DbMain As DBMain)

            'Add GST Rules For Tunisia
            DbMain.DB.ExecuteNonQuery("INSERT INTO GstRules VALUES (5, 2, 2, 'Elsazo.ClientApps.ClickToShip.Application.frmAdditionalProperties_TN', '', 'Elsazo.ClientApps.ClickToShip.Lib.GstRulesProcessors.GstRuleProcessor_TN')")

            'Create TaxID field to Accounts table
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD TaxID VARCHAR(20) NULL")
            ' Every account gets an empty TaxID before the column becomes NOT NULL. The TN rule
            ' above it uses the same six-value positional layout as rules 3 and 4.
            DbMain.DB.ExecuteNonQuery("UPDATE Accounts SET TaxID = ''")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN TaxID VARCHAR(20) Not NULL")
        End Sub

        ''' <summary>
        ''' GST Rules For New Zealand
        ''' </summary>
        ''' <param name="DbMain"></param>
        Private Shared Sub GstRulesForNzDbChanges(DbMain As DBMain)
            'Add GST Rules For New Zealand
            DbMain.DB.ExecuteNonQuery("INSERT INTO GstRules VALUES (6, 2, 2, 'Elsazo.ClientApps.ClickToShip.Application.frmAdditionalProperties_NZ', '', 'Elsazo.ClientApps.ClickToShip.Lib.GstRulesProcessors.GstRuleProcessor_NZ')")
        End Sub

        ''' <summary>
        ''' Auto Generate Commercial Invoice For DOM DbVhanges
        ''' </summary>
        ''' <param name="DbMain"></param>
        Private Shared Sub AutoGenerateCommercialInvoiceForDOMDbChanges(DbMain As DBMain)
            'Create AutoGenerateCommercialInvoiceForDOM field in System_Settings table
            DbMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD AutoGenerateCommercialInvoiceForDOM BIT NULL")
            ' Every settings row starts with automatic commercial invoice generation for DOM
            ' turned off, again through add, backfill, then NOT NULL.
            DbMain.DB.ExecuteNonQuery("UPDATE System_Settings SET AutoGenerateCommercialInvoiceForDOM = 0")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN AutoGenerateCommercialInvoiceForDOM BIT NOT NULL")
        End Sub

        ''' <summary>
        ''' Add Default Services For Dom And Exp (Shipping Options)
        ''' </summary>
        ''' <param name="DbMain"></param>
        Private Shared Sub DefaultServicesForDomAndExpDbChanges(DbMain As DBMain)
            'Create fields DefaultDomService, DefaultExpService in System_Settings table
            DbMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD DefaultDomService VARCHAR(10) NULL")
            ' Both default-service columns are added before a single UPDATE fills both with empty
            ' strings. Each column is then tightened separately.
            DbMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD DefaultExpService VARCHAR(10) NULL")
            DbMain.DB.ExecuteNonQuery("UPDATE System_Settings SET DefaultDomService = '', DefaultExpService = ''")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN DefaultDomService VARCHAR(10) NOT NULL")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN DefaultExpService VARCHAR(10) NOT NULL")
        End Sub

        ''' <summary>
        ''' GST Rules for Turkey
        ''' </summary>
        ''' <param name="DbMain"></param>
        Private Shared Sub GstRulesForTrDbChanges(DbMain As DBMain)
            'Add GST Rules For Turkey
            DbMain.DB.ExecuteNonQuery("INSERT INTO GstRules VALUES (7, 2, 2, 'Elsazo.ClientApps.ClickToShip.Application.frmAdditionalProperties_TR', '', 'Elsazo.ClientApps.ClickToShip.Lib.GstRulesProcessors.GstRuleProcessor_TR')")
            'Create ExporterType field to Waybills table
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Waybills ADD ExporterType VARCHAR(50) NULL")
            ' Every existing waybill gets an empty ExporterType before NOT NULL. The TR rule above
            ' it follows the same positional layout as rules 3 to 7.
            DbMain.DB.ExecuteNonQuery("UPDATE Waybills Set ExporterType = ''")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Waybills ALTER COLUMN ExporterType VARCHAR(50) Not NULL")
        End Sub

        ''' <summary>
        ''' GST Rules for IOSS
        ''' </summary>
        ''' <param name="DbMain"></param>
        Private Shared Sub GstRulesForIOSSDbChanges(DbMain As DBMain)
            'Create Shipper_IOSS field to Waybills table
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Waybills ADD Shipper_IOSS VARCHAR(20) NULL")
            'Create IOSS field to Accounts table
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD IOSS VARCHAR(20) NULL")
            ' Existing waybills and accounts get an empty IOSS value. Both columns are never
            ' tightened, so they stay nullable and new rows may still hold NULL.
            DbMain.DB.ExecuteNonQuery("UPDATE Waybills Set Shipper_IOSS = ''")
            DbMain.DB.ExecuteNonQuery("UPDATE Accounts Set IOSS = ''")
        End Sub

        ''' <summary>
        ''' GST Export to Excel
        ''' </summary>
        ''' <param name="DbMain"></param>
        Private Shared Sub GstRulesExportToExcel(DbMain As DBMain)
            ' The IDs are explicit, so inserting 87 before 86 has no effect on the stored values.
            ' Both fields use the explicit column list, unlike the positional inserts in earlier
            ' steps.
            DbMain.DB.ExecuteNonQuery("INSERT INTO ExportFieldDefinitions (ID, ExportTypeID, FieldName, FieldCategoryID) VALUES (87,1,'TS',5)")
            DbMain.DB.ExecuteNonQuery("INSERT INTO ExportFieldDefinitions (ID, ExportTypeID, FieldName, FieldCategoryID) VALUES (86,1,'Ship_Date',5)")
        End Sub


        ''' <summary>
        ''' GST COD Limits
        ''' </summary>
        ''' <param name="DbMain"></param>
        Private Shared Sub GstRulesCODLimits(DbMain As DBMain)
            ' Both COD limit columns are added as nullable text with no backfill, so every
            ' existing account starts with NULL in both.
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD ExpCODLimit nvarchar(50) NULL;")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD DomCODLimit nvarchar(50) NULL;")
        End Sub

        ''' <summary>
        ''' GST Collections Invalid Cities
        ''' </summary>
        ''' <param name="DbMain"></param>
        Private Shared Sub GstRulesCollectionInvalidCities(DbMain As DBMain)
            ' ID is an IDENTITY column, so inserts into Collections_InvalidCities omit it and the
            ' database numbers rows from 1 up. Every other column is NOT NULL, so each insert must
            ' supply CountryCode, City, TS and Active.
            DbMain.DB.ExecuteNonQuery("CREATE TABLE [dbo].[Collections_InvalidCities](" & vbCrLf &
                                      "                                        [ID] [int] IDENTITY(1,1) NOT NULL PRIMARY KEY," & vbCrLf &
                                      "                                        [CountryCode] [varchar](2) NOT NULL," & vbCrLf &
                                      "                                        [City] [varchar](50) NOT NULL," & vbCrLf &
                                      "                                        [TS] [datetime] NOT NULL," & vbCrLf &
                                      "                                        [Active] [bit] NOT NULL)")
        End Sub

        ''' <summary>
        ''' GST Shipper Ref2
        ''' </summary>
        ''' <param name="DbMain"></param>
        Private Shared Sub GstRulesShprRefNo2(DbMain As DBMain)
            ' The column must exist before the view below can select it, so this ADD has to run
            ' first.
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Waybills ADD Shpr_Ref_No2 NVARCHAR(500) NULL;")
            ' ALTER VIEW replaces the whole definition, so every column vWaybills already exposed
            ' is listed again with Shpr_Ref_No2 at the end. Leaving any of them out would drop it
            ' from the view. The LEFT JOIN keeps waybills with no matching manifest, giving them a
            ' NULL ManifestName.
            DbMain.DB.ExecuteNonQuery("ALTER VIEW [dbo].[vWaybills] AS SELECT dbo.Waybills.ID,dbo.Waybills.Waybill_No ,   dbo.Waybills.Waybill_Ref , dbo.Waybills.Rcpt_Ref, dbo.Waybills.Rcpt_Name,    dbo.Waybills.Rcpt_Co_Dept,  dbo.Waybills.Rcpt_City, dbo.Waybills.Rcpt_Phone1, dbo.Waybills.Shpr_Name, dbo.Waybills.Shpr_Acct_No,  dbo.Waybills.Shpr_Company ,  dbo.Waybills.Shpr_City ,  dbo.Waybills.Shpr_Dept, dbo.Waybills.Shpt_Weight AS Weight,  dbo.Waybills.Ship_Date,  dbo.Waybills.Origin_Code,  dbo.Waybills.Dest_Code,  dbo.Waybills.Rcpt_ID,  dbo.Waybills.Rcpt_ContactID, dbo.Waybills.Rcpt_Addr1, dbo.Waybills.Rcpt_State,  dbo.Waybills.Rcpt_Country,  dbo.Waybills.Rcpt_Zip, dbo.Waybills.Rcpt_Phone2,  dbo.Waybills.Rcpt_Fax, dbo.Waybills.Rcpt_Email, dbo.Waybills.Customs_Value, dbo.Waybills.Customs_Currency,  dbo.Waybills.Description_Of_Goods,  dbo.Waybills.No_of_Pieces, dbo.Waybills.Chargeable_Weight,  dbo.Waybills.Shpt_Weight,  dbo.Waybills.Weight_Unit,  dbo.Waybills.Shpt_Volume,  dbo.Waybills.Volume_Unit,  dbo.Waybills.Product_Group,  dbo.Waybills.Product,  dbo.Waybills.Payment_method,  dbo.Waybills.Shpr_ID,  dbo.Waybills.Shpr_ContactID,  dbo.Waybills.Shpr_Ref_No,  dbo.Waybills.Shpr_Addr1,  dbo.Waybills.Shpr_State,  dbo.Waybills.Shpr_Country,  dbo.Waybills.Shpr_Zip,  dbo.Waybills.Shpr_Phone1 ,  dbo.Waybills.Shpr_Phone2 ,  dbo.Waybills.Shpr_Fax,  dbo.Waybills.Shpr_Email,  dbo.Waybills.Comments,  dbo.Waybills.Discount,  dbo.Waybills.Tax, dbo.Waybills.Sentby_Login, dbo.Waybills.Manifest_ID, dbo.Waybills.Pickup_ID ,  dbo.Waybills.COD_Value,  dbo.Waybills.COD_Currency ,  dbo.Waybills.Shpt_Status,  dbo.Waybills.Printed,  dbo.Waybills.Validation_Error,  dbo.Waybills.Services,  dbo.Waybills.Charges_Wgt,  dbo.Waybills.Charges_APX,  dbo.Waybills.Charges_Other,  dbo.Waybills.Total_Price,  dbo.Waybills.Notify_Shipper_Shipping,  dbo.Waybills.Notify_Shipper_Delivery,  dbo.Waybills.Notify_Receiver_Shipping,  dbo.Waybills.Notify_Receiver_Delivery,  dbo.Waybills.Tracking_LastStatus,  dbo.Waybills.Tracking_LastComment,  dbo.Waybills.Tracking_LastLocation,  dbo.Waybills.Tracking_LastActionDate , dbo.Waybills.Tracking_Pieces,  dbo.Waybills.Tracking_DeliveredTo,  dbo.Waybills.Import_Batch_Name,  dbo.Waybills.Last_Modified,  dbo.Waybills.TS,  dbo.Waybills.Dimensions,  dbo.Waybills.PriceCurrency,  dbo.Waybills.CollectionGUID,  dbo.Waybills.Rcpt_LookupRef, dbo.Waybills.ProductGroupName, dbo.Waybills.ProductName , dbo.Waybills.ReceiverCountryName, Manifests.Name as ManifestName, dbo.Waybills.Shpr_Ref_No2" & vbCrLf &
                                      "                                           FROM dbo.Waybills left JOIN Manifests on Manifests.ID = Waybills.Manifest_ID;")
        End Sub

    End Class

End Namespace
