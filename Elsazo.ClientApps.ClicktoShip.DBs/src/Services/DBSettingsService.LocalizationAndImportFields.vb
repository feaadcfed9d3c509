' Upgrades the database schema and seed data in place by sending fixed SQL text through
' DBMain.DB.ExecuteNonQuery, grouped into regions by the version each step belongs to. The
' localization step builds the Languages and FieldsCategories lookup tables. It then turns the
' free-text Category column of both field-definition tables into an integer FieldCategoryID. The
' account-range step reactivates waybill ranges that still have numbers left. The import-field
' step drops and recreates ImportFieldDefinitions with a fixed set of 52 rows whose
' FieldCategoryID values point at the IDs seeded earlier, so it depends on the localization step
' having run first.
Imports Elsazo.ClientApps.Lib.Framework.Logging
Imports Elsazo.ClientApps.ClicktoShip.DBs.Entities
Imports Elsazo.ClientApps.ClicktoShip.DBs.Models
Imports Elsazo.ClientApps.ClicktoShip.DBs.Models.Address_Book
Imports Elsazo.ClientApps.ClicktoShip.DBs.Models.Shipments

Namespace Services

    Partial Public Class DBSettingsService

#Region "Update DB Methods"

#Region "1.4.0.0"

        ''' <summary>
        ''' Expects ExportFieldDefinitions to have DisplayName, HeaderText and Category columns, and
        ''' ImportFieldDefinitions to have DisplayName and Category. It also expects both to have
        ''' DataMapperClassName, HasSpecialDataMappingLogic and FieldName, as does TemplatesDetails.
        ''' The statements run strictly in sequence, and later ones rely on earlier ones, so they
        ''' can't be reordered. Nothing checks whether the tables already exist, so a second run
        ''' would hit CREATE TABLE on an existing Languages table.
        ''' </summary>
        Private Shared Sub LocalizationDBChanges(DBMain As DBMain)
            ' ID is a plain primary key with no identity, so every insert into Languages must
            ' supply its own ID, as the two rows below do.
            DBMain.DB.ExecuteNonQuery("CREATE TABLE Languages (ID int NOT NULL PRIMARY KEY, Code varchar(50) NOT NULL, Description varchar(50) NOT NULL, ResourceName varchar(50) NOT NULL)")
            ' Code is the short language key and Description the text shown for it. ResourceName
            ' is stored exactly as written, so whatever reads it must use the same spelling.
            DBMain.DB.ExecuteNonQuery("INSERT INTO Languages (ID, Code, Description, ResourceName) VALUES (1, 'en', 'English', 'english_16')")
            DBMain.DB.ExecuteNonQuery("INSERT INTO Languages (ID, Code, Description, ResourceName) VALUES (2, 'ru', 'русский', 'russian_16')")

            ' Each Text value here must equal a Category string already stored in the
            ' field-definition tables, because the joins further down match on that text alone.
            DBMain.DB.ExecuteNonQuery("CREATE TABLE FieldsCategories(ID int NOT NULL PRIMARY KEY,Text varchar(50) NOT NULL)")
            ' These IDs are fixed on purpose. ImportFieldsDefinitionFix later hard-codes them: 1
            ' for company, 2 for contact, 4 for receiver, 5 for shipment and 6 for shipper rows.
            ' ID 3 is seeded but no import row in this file uses it.
            DBMain.DB.ExecuteNonQuery("INSERT INTO FieldsCategories (ID, Text) VALUES (1, 'Company Details')")
            DBMain.DB.ExecuteNonQuery("INSERT INTO FieldsCategories (ID, Text) VALUES (2, 'Contact Details')")
            DBMain.DB.ExecuteNonQuery("INSERT INTO FieldsCategories (ID, Text) VALUES (3, 'Pickup Details')")
            DBMain.DB.ExecuteNonQuery("INSERT INTO FieldsCategories (ID, Text) VALUES (4, 'Receiver Details')")
            DBMain.DB.ExecuteNonQuery("INSERT INTO FieldsCategories (ID, Text) VALUES (5, 'Shipment Information')")
            DBMain.DB.ExecuteNonQuery("INSERT INTO FieldsCategories (ID, Text) VALUES (6, 'Shipper Details')")

            ' Export definitions lose both DisplayName and HeaderText, while import definitions
            ' below lose only DisplayName.
            DBMain.DB.ExecuteNonQuery("ALTER TABLE ExportFieldDefinitions DROP COLUMN DisplayName")
            DBMain.DB.ExecuteNonQuery("ALTER TABLE ExportFieldDefinitions DROP COLUMN HeaderText")
            ' The new column starts nullable because existing rows have no value for it until the
            ' UPDATE below fills them in. This add, fill, tighten and drop sequence is repeated
            ' for ImportFieldDefinitions.
            DBMain.DB.ExecuteNonQuery("ALTER TABLE ExportFieldDefinitions ADD FieldCategoryID INT NULL")
            ' The inner join sets FieldCategoryID only on rows whose Category text matches a
            ' FieldsCategories row. For example, a row with Category 'Shipper Details' gets 6. A
            ' row whose Category matches none of the six texts is left NULL.
            DBMain.DB.ExecuteNonQuery("UPDATE ExportFieldDefinitions SET FieldCategoryID = FieldsCategories.ID FROM ExportFieldDefinitions INNER JOIN FieldsCategories ON ExportFieldDefinitions.Category = FieldsCategories.Text")
            ' Making the column NOT NULL succeeds only if the join above filled every row. Any
            ' unmatched Category text left a NULL that this statement rejects.
            DBMain.DB.ExecuteNonQuery("ALTER TABLE ExportFieldDefinitions ALTER COLUMN FieldCategoryID INT NOT NULL")
            ' Category is dropped last because the join two statements earlier reads it to derive
            ' the new ID.
            DBMain.DB.ExecuteNonQuery("ALTER TABLE ExportFieldDefinitions DROP COLUMN Category")

            DBMain.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions DROP COLUMN DisplayName")
            ' Same add, fill, tighten and drop sequence as the export table, with the same rule:
            ' every existing Category text must match a FieldsCategories row, or the NOT NULL
            ' change fails.
            DBMain.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD FieldCategoryID INT NULL")
            DBMain.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET FieldCategoryID = FieldsCategories.ID FROM ImportFieldDefinitions INNER JOIN FieldsCategories ON ImportFieldDefinitions.Category = FieldsCategories.Text")
            DBMain.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN FieldCategoryID INT NOT NULL")
            DBMain.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions DROP COLUMN Category")

            ' Marks the shipper account number field as needing its own data mapper. A FieldName
            ' that matches no row simply updates nothing.
            DBMain.DB.ExecuteNonQuery("update importfielddefinitions set DataMapperClassName = 'ShipperAccountNumberMapper', HasSpecialDataMappingLogic = 1 where FieldName = 'Shpr_Acct_No'")
            ' TemplatesDetails keeps its own DataMapperClassName and HasSpecialDataMappingLogic
            ' per FieldName. Setting both tables keeps existing templates in step with the field
            ' definition for Shpr_Acct_No.
            DBMain.DB.ExecuteNonQuery("update TemplatesDetails  set DataMapperClassName = 'ShipperAccountNumberMapper', HasSpecialDataMappingLogic = 1 where FieldName = 'Shpr_Acct_No'")
        End Sub

#End Region

#Region "2.0.20"

        ''' <summary>
        ''' Sets the Active flag on account ranges. It only ever turns flags on: rows that fail the
        ''' condition keep whatever Active value they already had.
        ''' </summary>
        Private Shared Sub AccountRangesFix(DBMain As DBMain)
            ' A range counts as usable while CurrentWaybill has not passed ToWaybill, with
            ' equality included. For example, CurrentWaybill 1000 and ToWaybill 1000 gets Active =
            ' 1, while 1001 against 1000 is left untouched. A NULL in either column makes the
            ' comparison unknown, so that row is not updated.
            DBMain.DB.ExecuteNonQuery("UPDATE AccountRanges SET Active = 1 WHERE CurrentWaybill <= ToWaybill")
        End Sub

#End Region

#Region "2.0.55"

        ''' <summary>
        ''' Replaces the whole import field catalogue instead of patching it. Any rows added or
        ''' edited since, including the Shpr_Acct_No update in LocalizationDBChanges, are discarded
        ''' and rebuilt from the inserts below. TemplatesDetails is not touched here, so its rows
        ''' keep their current values.
        ''' </summary>
        Private Shared Sub ImportFieldsDefinitionFix(DBMain As DBMain)
            ' Dropping the table removes its data along with its structure, so the create and all
            ' 52 inserts must follow for the catalogue to be usable again.
            DBMain.DB.ExecuteNonQuery("DROP TABLE ImportFieldDefinitions")
            ' FieldCategoryID is NOT NULL but has no declared foreign key, so the database does
            ' not check it against FieldsCategories. The hard-coded 1, 2, 4, 5 and 6 below must
            ' stay in line with the IDs seeded earlier. Only Sequence, Prefix and DataType accept
            ' NULL, which is why every other unused text column gets an empty string instead.
            DBMain.DB.ExecuteNonQuery("CREATE TABLE ImportFieldDefinitions(ID int NOT NULL PRIMARY KEY, ImportType tinyint NOT NULL, FieldName varchar(50) NOT NULL, Required bit NOT NULL, EditorType tinyint NOT NULL, Sequence int NULL, Prefix varchar(50) NULL, DataType varchar(50) NULL, RelatedFieldsIDs varchar(1000) NOT NULL, PerformValidationLogicBeforeImporting bit NOT NULL, ValidatorClassName varchar(250) NOT NULL, HasSpecialDataMappingLogic bit NOT NULL, DataMapperClassName varchar(250) NOT NULL, FieldCategoryID int NOT NULL)")

            ' ImportType 1 rows are the shipment fields and use categories 4, 5 and 6. IDs run
            ' from 1 upward with no identity column, so each insert supplies its ID explicitly.
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (1, 1, 'Waybill_Ref', 0, 1, 0, '', 'Text', '', 0, '', 0, '', 5)")
            ' Among the ImportType 1 rows, Required is 1 only for Rcpt_Name, Rcpt_Co_Dept,
            ' Rcpt_Addr1, Rcpt_Country, Rcpt_Phone1 and Description_Of_Goods. Every other shipment
            ' field is optional.
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (2, 1, 'Rcpt_Name', 1, 1, 0, '', 'Text', '', 0, '', 0, '', 4)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (3, 1, 'Rcpt_Co_Dept', 1, 1, 0, '', 'Text', '', 0, '', 0, '', 4)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (4, 1, 'Rcpt_Addr1', 1, 1, 0, '', 'Text', '', 0, '', 0, '', 4)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (5, 1, 'Rcpt_City', 0, 1, 0, '', 'Text', '', 0, '', 0, '', 4)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (6, 1, 'Rcpt_State', 0, 1, 0, '', 'Text', '', 0, '', 0, '', 4)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (7, 1, 'Rcpt_Country', 1, 2, 0, '', 'Text', '', 0, '', 0, '', 4)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (8, 1, 'Rcpt_Zip', 0, 1, 0, '', 'Text', '', 0, '', 0, '', 4)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (9, 1, 'Rcpt_Phone1', 1, 1, 0, '', 'Text', '', 0, '', 0, '', 4)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (10, 1, 'Rcpt_Phone2', 0, 1, 0, '', 'Text', '', 0, '', 0, '', 4)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (11, 1, 'Rcpt_Fax', 0, 1, 0, '', 'Text', '', 0, '', 0, '', 4)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (12, 1, 'Rcpt_Email', 0, 1, 0, '', 'Text', '', 0, '', 0, '', 4)")
            ' In this seed data, rows with DataType 'Number' use EditorType 9, except
            ' Shpr_Acct_No, which uses 10.
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (13, 1, 'Customs_Value', 0, 9, 0, '', 'Number', '', 0, '', 0, '', 5)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (14, 1, 'Customs_Currency', 0, 4, 0, '', 'Text', '', 0, '', 0, '', 5)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (15, 1, 'Description_Of_Goods', 1, 1, 0, '', 'Text', '', 0, '', 0, '', 5)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (16, 1, 'No_of_Pieces', 0, 9, 0, '', 'Number', '', 0, '', 0, '', 5)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (17, 1, 'Shpt_Volume', 0, 9, 0, '', 'Number', '', 0, '', 0, '', 5)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (18, 1, 'Shpr_Name', 0, 1, 0, '', 'Text', '', 0, '', 0, '', 6)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (19, 1, 'Shpr_Company', 0, 1, 0, '', 'Text', '', 0, '', 0, '', 6)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (20, 1, 'Shpr_Addr1', 0, 1, 0, '', 'Text', '', 0, '', 0, '', 6)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (21, 1, 'Shpr_City', 0, 1, 0, '', 'Text', '', 0, '', 0, '', 6)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (22, 1, 'Shpr_Zip', 0, 1, 0, '', 'Text', '', 0, '', 0, '', 6)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (23, 1, 'Shpr_Phone1', 0, 1, 0, '', 'Text', '', 0, '', 0, '', 6)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (24, 1, 'Shpr_Fax', 0, 1, 0, '', 'Text', '', 0, '', 0, '', 6)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (25, 1, 'Shpr_Email', 0, 1, 0, '', 'Text', '', 0, '', 0, '', 6)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (26, 1, 'COD_Value', 0, 9, 0, '', 'Number', '', 0, '', 0, '', 5)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (27, 1, 'COD_Currency', 0, 4, 0, '', 'Text', '', 0, '', 0, '', 5)")
            ' One of only two rows with both PerformValidationLogicBeforeImporting and
            ' HasSpecialDataMappingLogic set. It names its validator and mapper classes by string,
            ' so those names must match exactly whatever resolves them. It restores the mapper
            ' setting that LocalizationDBChanges had applied before the table was dropped.
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (28, 1, 'Shpr_Acct_No', 0, 10, 0, '', 'Number', '', 1, 'ShipperAccountNumberValidator', 1, 'ShipperAccountNumberMapper', 6)")
            ' ImportType 2 rows, IDs 29 to 43, are the address-book fields. In every one of them
            ' the Prefix and FieldCategoryID move together: 'Company' with 1 and 'Contact' with 2.
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (29, 2, 'Company_Name', 1, 1, 0, 'Company', 'Text', '', 0, '', 0, '', 1)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (30, 2, 'Reference', 0, 1, 0, 'Company', 'Text', '', 0, '', 0, '', 1)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (31, 2, 'Address_Line_1', 1, 1, 0, 'Company', 'Text', '', 0, '', 0, '', 1)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (32, 2, 'Post_Code', 0, 1, 0, 'Company', 'Text', '', 0, '', 0, '', 1)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (33, 2, 'City', 1, 1, 0, 'Company', 'Text', '', 0, '', 0, '', 1)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (34, 2, 'State', 0, 1, 0, 'Company', 'Text', '', 0, '', 0, '', 1)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (35, 2, 'Country_Code', 1, 2, 0, 'Company', 'Text', '', 0, '', 0, '', 1)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (36, 2, 'Tel_No', 1, 1, 0, 'Company', 'Text', '', 0, '', 0, '', 1)")
            ' The switch to 'Contact' and category 2 is not a clean block. ID 42 below goes back
            ' to 'Company' and 1, so code should read each row's own values rather than assume
            ' ranges.
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (37, 2, 'Fax_No', 0, 1, 0, 'Contact', 'Text', '', 0, '', 0, '', 2)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (38, 2, 'E_Mail', 0, 1, 0, 'Contact', 'Text', '', 0, '', 0, '', 2)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (39, 2, 'Dept_Name', 0, 1, 0, 'Contact', 'Text', '', 0, '', 0, '', 2)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (40, 2, 'Dept_ContactName', 1, 1, 0, 'Contact', 'Text', '', 0, '', 0, '', 2)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (41, 2, 'Dept_ContactPhone', 1, 1, 0, 'Contact', 'Text', '', 0, '', 0, '', 2)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (42, 2, 'Dept_ContactExtension', 0, 1, 0, 'Company', 'Text', '', 0, '', 0, '', 1)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (43, 2, 'Dept_ContactMobile', 0, 1, 0, 'Contact', 'Text', '', 0, '', 0, '', 2)")

            ' ID 44 is a shipment field placed after the address-book block. Since IDs are not
            ' grouped by type, rows must be selected by ImportType rather than by ID range.
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (44, 1, 'Shpt_Weight', 0, 9, 0, '', 'Number', '', 0, '', 0, '', 5)")

            ' IDs 45 to 49 are shipment rows that carry the Prefix 'Address'. ID 50 stores NULL
            ' and IDs 51 and 52 store an empty string. Code reading Prefix must therefore handle
            ' NULL as well as ''.
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (45, 1, 'Shpr_Ref_No', 0, 1, 0, 'Address', 'Text', '', 0, '', 0, '', 6)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (46, 1, 'Rcpt_Ref', 0, 1, 0, 'Address', 'Text', '', 0, '', 0, '', 4)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (47, 1, 'Services', 0, 1, 0, 'Address', 'Text', '', 0, '', 0, '', 5)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (48, 1, 'Comments', 0, 1, 0, 'Address', 'Text', '', 0, '', 0, '', 5)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (49, 1, 'Shpr_Country', 0, 2, 0, 'Address', 'Text', '', 0, '', 0, '', 6)")
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (50, 1, 'Product', 0, 1, 0, NULL, 'Text', '', 0, '', 0, '', 5)")
            ' RelatedFieldsIDs is a comma-separated list of IDs from this same table. Here 2 to 12
            ' covers Rcpt_Name through Rcpt_Email, but not Rcpt_Ref (46). Because these are row
            ' IDs, renumbering any of those rows would silently break the link. This row also
            ' names its own validator and mapper classes.
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (51, 1, 'Rcpt_LookupRef', 0, 1, 0, '', 'Text', '2,3,4,5,6,7,8,9,10,11,12', 1, 'ReceiverLookupReferenceValidator', 1, 'ReceiverLookupReferenceMapper', 4)")
            ' ID 52 is the highest seeded ID, so any field added later needs an unused ID supplied
            ' by hand.
            DBMain.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (52, 1, 'Waybill_No', 0, 1, 0, '', 'Text', '', 0, '', 0, '', 5)")
        End Sub

#End Region

#End Region

    End Class
End Namespace
