' Brings the main database's schema and reference rows up to date from whatever version its
' settings record holds. For old installs, it then reshapes the post code tables of four region
' databases. RunTempQueries reads the Version of the settings record with ID 1 and enters exactly
' one branch of the ElseIf chain. Each branch runs, in a fixed order, the statements and helper
' calls that a database at that version has yet to receive, so the lower the version, the earlier
' in the shared sequence its branch starts. Nearly every step goes through the one main instance
' opened at the top, and later statements rely on columns and rows that earlier ones create. Each
' branch ends by writing a new version, and the region step afterwards is chosen from the version
' read at the start.
Imports Elsazo.ClientApps.ClicktoShip.DBs.Services
Imports Elsazo.ClientApps.ClicktoShip.DBs.DataEntities
Imports Elsazo.ClientApps.ClicktoShip.DBs.Enums

Namespace Services

    Partial Public Class DBSettingsService


        ''' <summary>
        ''' Takes no arguments and returns nothing, so a caller cannot tell which branch ran or
        ''' whether any did. A starting version outside every condition, such as 6048 or higher,
        ''' runs no main-database step at all, and the region step near the end is then skipped as
        ''' well because its test needs a version below 6006.
        ''' </summary>
        Public Shared Sub RunTempQueries()


            ' The Using block disposes the main wrapper when the block is left, whether the
            ' branches finish or an exception escapes. Each main-database statement below is sent
            ' through this one instance's DB object, and most helper calls receive the same
            ' instance as their argument.
            Using main As New DBMain(False)
                ' Holds the settings record that decides the branch. Nothing below reassigns it,
                ' so every version test in this method, including the region check near the end,
                ' sees the value found when the method began rather than any version written by
                ' the branches.
                Dim dbMainSettings As DBRecord
                ' SelectAll reads every DBRecord row into a list, and the ID filter on the next
                ' line then runs in memory over that list rather than as a WHERE clause in SQL.
                Dim dbMainSettingsList As List(Of DBRecord) = main.DB.SelectAll(Of DBRecord)()
                ' List.Find returns the first record whose ID is 1, or Nothing when no such record
                ' exists. The method needs that record, because Version is read from the result on
                ' the next test with no check for Nothing.
                dbMainSettings = dbMainSettingsList.Find(Function(Record) Record.ID = 1)

                ' The chain compares the starting version against each condition in turn, oldest
                ' first, and only the first match runs. Worked example: a database at 6002
                ' satisfies this first test and receives the full sequence, while one at 6030
                ' fails every test up to the 6030 branch and starts at GstRulesForTnDbChanges.
                If dbMainSettings.Version < 6004 Then

                    ' Receiver and shipper State columns become varchar(100) and nullable. The
                    ' longer run of waybill changes below applies the same definitions to both
                    ' columns again, so their final shape matches what is set here.
                    main.DB.ExecuteNonQuery("ALTER TABLE Waybills ALTER COLUMN Rcpt_State VARCHAR(100) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE Waybills ALTER COLUMN Shpr_State VARCHAR(100) NULL")
                    ' Removes the Product Type definition for import type 1 only when every listed
                    ' attribute matches, and the insert on the next line adds it back. Afterwards
                    ' exactly one row meets these criteria, whether or not one existed before.
                    main.DB.ExecuteNonQuery("Delete  from  ImportFieldDefinitions where importtype = 1 and  fieldname = 'Product' and displayname= 'Product Type' And required = 0 And editortype = 1 And Sequence = 0  And Category = 'Shipment Information' And DataType = 'Text' ")
                    ' The insert names only the nine original columns because RelatedFieldsIDs,
                    ' ValidatorClassName and the other feature columns do not exist yet at this
                    ' point. They are added further down and then filled for all rows, this one
                    ' included, by blanket updates.
                    main.DB.ExecuteNonQuery("insert into ImportFieldDefinitions (importtype, fieldname,displayname,required,editortype,Sequence,Category,Prefix,DataType) values(1,'Product','Product Type',0,1,0,'Shipment Information','','Text')")

                    ' Origin_Code is tightened to char(3) NOT NULL with no update before it, so
                    ' the change succeeds only if no existing waybill holds NULL there. Dest_Code
                    ' on the next line keeps NULL allowed.
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN Origin_Code char(3) NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN Dest_Code char(3)  NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN Rcpt_Addr2 nvarchar(100) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN Rcpt_Addr3 nvarchar(100) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN Rcpt_City varchar(100) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN Rcpt_State varchar(100) NULL")
                    ' Country codes are fixed at char(2), so a one-character value is padded with
                    ' a space, while the zip column is variable-length varchar(30) and stores
                    ' values as given.
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN Rcpt_Country char(2) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN Rcpt_Zip varchar(30) NULL ")
                    ' The two phone columns and the fax column share varchar(25), and e-mail gets
                    ' varchar(50). All four stay nullable.
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN Rcpt_Phone1 varchar(25) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN Rcpt_Phone2 varchar(25) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN Rcpt_Fax varchar(25) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN Rcpt_Email varchar(50) NULL")

                    ' Customs_Currency is made char(3) NOT NULL. Since no fill step precedes it,
                    ' the change requires every existing waybill to already carry a value in that
                    ' column.
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN Customs_Currency char(3) NOT NULL")
                    ' Description_Of_Goods becomes nvarchar(255) NOT NULL. The 6004, 6005 and 6006
                    ' branches open with this same statement.
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN Description_Of_Goods Nvarchar (255) NOT NULL")
                    ' Weight_Unit is tightened to char(2) NOT NULL. Two characters is also the
                    ' width of EntityDefaultWeightUnit, which receives 'KG' further down.
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN Weight_Unit char(2) NOT NULL")
                    ' The shipper columns from here to the e-mail column take exactly the same
                    ' types and nullability as the receiver columns above, field for field:
                    ' nvarchar(100) address lines, varchar(100) city and state, char(2) country,
                    ' varchar(30) zip, and varchar(25) and varchar(50) contact columns.
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN Shpr_Addr2 nvarchar(100) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN Shpr_Addr3 nvarchar(100) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN Shpr_City varchar(100) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN Shpr_State varchar(100) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN Shpr_Country char(2) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN Shpr_Zip Varchar(30) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN Shpr_Phone1 Varchar(25) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN Shpr_Phone2 Varchar(25) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN Shpr_Fax varchar(25) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN Shpr_Email varchar(50) NULL")

                    ' COD_Currency is tightened the same way as Customs_Currency, to char(3) NOT
                    ' NULL, and likewise relies on every existing row already holding a value.
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN COD_Currency char(3) NOT NULL")

                    ' An index over a column can block changing that column, so the index over
                    ' CountryCode and InvalidCityName is dropped first. It is recreated under the
                    ' same name right after the column change.
                    main.DB.ExecuteNonQuery("DROP INDEX IX_CountryCodeInvalidCityName ON CitiesCorrections")
                    ' InvalidCityName becomes nvarchar(255) NOT NULL while its index is absent.
                    ' The change still needs every existing row to have a name.
                    main.DB.ExecuteNonQuery("ALTER TABLE CitiesCorrections ALTER COLUMN InvalidCityName Nvarchar (255) NOT NULL")
                    ' Recreates the index with the same name and the same two ascending columns.
                    ' Anything that refers to IX_CountryCodeInvalidCityName finds it again, now
                    ' over the wider column.
                    main.DB.ExecuteNonQuery("CREATE INDEX IX_CountryCodeInvalidCityName ON CitiesCorrections(CountryCode ASC,InvalidCityName ASC)")

                    '' Additional changes
                    main.DB.ExecuteNonQuery("Alter Table System_Settings Add ItemPrinter nvarchar(1024) NULL")
                    ' The five print-related settings columns are added nullable, and the updates
                    ' below give every existing row a value. Unlike the blocks that follow, none
                    ' of these five is tightened to NOT NULL afterwards.
                    main.DB.ExecuteNonQuery("Alter Table System_Settings Add ItemForm varchar(100) NULL")
                    main.DB.ExecuteNonQuery("Alter Table System_Settings Add EnableItemPrinting bit NULL")
                    main.DB.ExecuteNonQuery("Alter Table System_Settings Add PrintItemsUpOnSaving bit NULL")
                    main.DB.ExecuteNonQuery("Alter Table System_Settings Add CommercialInvoice_Copies int NULL")

                    ' None of these five updates has a WHERE clause, so every System_Settings row
                    ' gets the same defaults: empty printer and form names, item printing and
                    ' print-on-save off, and one commercial invoice copy.
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET ItemPrinter = ''")
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET ItemForm = ''")
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET EnableItemPrinting = 0")
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET PrintItemsUpOnSaving = 0")
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET CommercialInvoice_Copies = 1")

                    ' Adds the default weight unit as nullable varchar(2), and the update on the
                    ' next line writes 'KG' to every settings row.
                    main.DB.ExecuteNonQuery("Alter Table System_Settings Add EntityDefaultWeightUnit varchar(2) NULL")
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET EntityDefaultWeightUnit = 'KG'")

                    ' The order is add as NULL, fill, then make NOT NULL. Adding a NOT NULL column
                    ' with no default to a table that already has rows is refused, and the final
                    ' alter succeeds only once the update has left no NULL behind.
                    main.DB.ExecuteNonQuery("ALTER TABLE Manifests ADD IsManifestToFile BIT NULL")
                    ' Every existing manifest is marked 0 for IsManifestToFile, which the NOT NULL
                    ' change on the next line depends on.
                    main.DB.ExecuteNonQuery("UPDATE Manifests SET IsManifestToFile = 0")
                    main.DB.ExecuteNonQuery("ALTER TABLE Manifests ALTER COLUMN IsManifestToFile  BIT NOT NULL")

                    ' Sets Required to 0 only for the rcpt_city definition of import type 1. A
                    ' definition of the same field under another import type keeps its current
                    ' value.
                    main.DB.ExecuteNonQuery("update importfielddefinitions set required = 0 where importtype = 1 and fieldname = 'rcpt_city'")
                    ' Writes one fixed address into WhatNewLink for every settings row, replacing
                    ' whatever each held before. Running it again leaves the same value.
                    main.DB.ExecuteNonQuery("update System_Settings set WhatNewLink = 'http://www.carrier.example/news/item.aspx?id=9e1af5bb-4b3a-4dd0-b2af-6228dad532cc'")


                    ''' Begin account ranges code
                    main.DB.ExecuteNonQuery("CREATE TABLE AccountRanges(ID int NOT NULL, ProductGroup char(3) NOT NULL, FromWaybill bigint NOT NULL, ToWaybill bigint NOT NULL, CurrentWaybill bigint NOT NULL, LastUsed datetime NOT NULL, TS datetime NOT NULL, RangeType int NOT NULL, Active bit NOT NULL, AccountID int NOT NULL)")
                    ' The AccountRanges table created just above has no primary key or identity,
                    ' and every column is NOT NULL, so each row inserted later must supply its own
                    ' ID and all range values. The two per-account range type columns follow the
                    ' add, fill, tighten sequence.
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD RangeTypeEXP INT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD RangeTypeDOM INT NULL")
                    ' One statement fills both new account columns with 0, so the two NOT NULL
                    ' changes right after it find no NULLs.
                    main.DB.ExecuteNonQuery("UPDATE Accounts SET RangeTypeEXP = 0, RangeTypeDOM = 0")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN RangeTypeEXP INT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN RangeTypeDOM INT NOT NULL")
                    ' The next update stamps existing waybills with RangeType 2, while accounts
                    ' above were given 0 for both range types. Once the column is NOT NULL, every
                    ' new waybill must supply a value.
                    main.DB.ExecuteNonQuery("ALTER TABLE Waybills ADD RangeType INT NULL")
                    main.DB.ExecuteNonQuery("UPDATE Waybills SET RangeType = 2")
                    ' The NOT NULL change succeeds only because the update above has just given
                    ' every waybill a RangeType.
                    main.DB.ExecuteNonQuery("ALTER TABLE Waybills ALTER COLUMN RangeType INT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE Waybills ALTER COLUMN RangeType INT NOT NULL")
                    ''' End account ranges code

                    ''' Begin Multi-locations code
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD PrintingMode INT NULL")
                    ' PrintingMode, added on the line above, gets no direct fill; the conditional
                    ' batch below is what gives it a value. Waybill_ExtraCopies is set to 0 at
                    ' once.
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD Waybill_ExtraCopies INT NULL")
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET Waybill_ExtraCopies = 0")
                    ' One batch decides PrintingMode for all rows together. If any settings row
                    ' has Waybill_Copies = 1, every row gets mode 2 and keeps its copy count;
                    ' otherwise every row gets mode 3 and one copy less, so 3 copies become 2. On
                    ' an empty table the ELSE runs and changes nothing.
                    main.DB.ExecuteNonQuery("IF EXISTS (SELECT * FROM System_Settings WHERE Waybill_Copies = 1) " & _
                                            " BEGIN UPDATE System_Settings SET PrintingMode = 2 END " & _
                                            "ELSE " & _
                                            " BEGIN UPDATE System_Settings SET PrintingMode = 3, Waybill_Copies = Waybill_Copies - 1 END")
                    ' Both printing columns are tightened last, after the batch above has set
                    ' PrintingMode in every row and the earlier update has set
                    ' Waybill_ExtraCopies.
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN PrintingMode INT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN Waybill_ExtraCopies INT NOT NULL")
                    ''' End Multi-locations code

                    ''' Begin Service validation upload feature
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD RelatedFieldsIDs VARCHAR(1000) NULL")
                    ' Adds the five import-definition columns for related field IDs and for
                    ' validator and mapper class names as nullable. They are then filled by
                    ' blanket and targeted updates, and tightened in the same order.
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD PerformValidationLogicBeforeImporting BIT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD ValidatorClassName VARCHAR(250) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD HasSpecialDataMappingLogic BIT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD DataMapperClassName VARCHAR(250) NULL")

                    ''add the new import fields definitions for the receiver lookup reference feature
                    main.DB.ExecuteNonQuery("INSERT INTO dbo.ImportFieldDefinitions (ImportType,FieldName,DisplayName,Required,EditorType,Sequence,Category,Prefix,DataType) " & _
                                            "VALUES " & _
                                            "(1,'Rcpt_LookupRef','Lookup Reference',0,1,0,'Receiver Details','','Text')")
                    ' The blanket reset must come before the targeted update on the next line.
                    ' Swapping them would wipe the Rcpt_LookupRef list straight after it was
                    ' written.
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET RelatedFieldsIDs = ''")
                    ' Gives Rcpt_LookupRef a comma-separated list of eleven numeric IDs stored as
                    ' text. The WHERE matches on FieldName alone, so a row with that name under
                    ' any import type receives it.
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET RelatedFieldsIDs = '2,3,4,5,6,7,8,9,10,11,12' WHERE FieldName = 'Rcpt_LookupRef'")
                    ' Validation is first switched off for every definition. Only the two targeted
                    ' updates that follow switch it back on, for Shpr_Acct_No and Rcpt_LookupRef.
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET PerformValidationLogicBeforeImporting = 0")
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET ValidatorClassName = ''")
                    ' The validator class name is stored as a plain string next to the flag. Both
                    ' are set in one statement, so the flag and the name are written together for
                    ' each named row.
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ShipperAccountNumberValidator' WHERE FieldName = 'Shpr_Acct_No'")
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ReceiverLookupReferenceValidator' WHERE FieldName = 'Rcpt_LookupRef'")
                    ' Resets the mapping flag and mapper name together for all rows.
                    ' Rcpt_LookupRef is then the only field name given special mapping.
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET HasSpecialDataMappingLogic = 0, DataMapperClassName = ''")
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET HasSpecialDataMappingLogic = 1, DataMapperClassName = 'ReceiverLookupReferenceMapper' WHERE FieldName = 'Rcpt_LookupRef'")
                    ' Each of the five columns is tightened only after the updates above have
                    ' given it a value in every row, including the Rcpt_LookupRef row inserted
                    ' earlier in this block.
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN RelatedFieldsIDs VARCHAR(1000) NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN PerformValidationLogicBeforeImporting BIT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN ValidatorClassName VARCHAR(250) NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN HasSpecialDataMappingLogic BIT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN DataMapperClassName VARCHAR(250) NOT NULL")

                    ' TemplatesDetails receives DisplayName and the same five feature columns, so
                    ' each template row can carry the settings of its matching import definition.
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD DisplayName varchar(50) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD RelatedFieldsIDs varchar(1000) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD PerformValidationLogicBeforeImporting bit NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD ValidatorClassName varchar(250)  NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD HasSpecialDataMappingLogic bit NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD DataMapperClassName varchar(250) NULL")

                    ' Copies DisplayName from the definition with the same FieldName. DISTINCT
                    ' lets several definitions share a field name as long as they agree on its
                    ' display name; two different display names make the scalar subquery return
                    ' more than one value, and the update fails. A template whose FieldName has no
                    ' definition is left NULL, which would stop the NOT NULL change further down.
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET TemplatesDetails.DisplayName = " & _
                                            "(SELECT DISTINCT ImportFieldDefinitions.DisplayName FROM ImportFieldDefinitions WHERE ImportFieldDefinitions.FieldName = TemplatesDetails.FieldName)")
                    ' One statement resets all five feature columns for every template row, before
                    ' the targeted updates below set the named fields.
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET RelatedFieldsIDs = '', " & _
                                            " PerformValidationLogicBeforeImporting = 0, ValidatorClassName = '', HasSpecialDataMappingLogic = 0, DataMapperClassName = ''")
                    ' Uses the same eleven-ID list as the definitions, so template rows for
                    ' Rcpt_LookupRef match their import definition.
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET RelatedFieldsIDs = '2,3,4,5,6,7,8,9,10,11,12' WHERE FieldName = 'Rcpt_LookupRef'")
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ReceiverLookupReferenceValidator' WHERE FieldName = 'Rcpt_LookupRef'")
                    ' Shpr_Acct_No is set after Rcpt_LookupRef here, the reverse of the definition
                    ' updates. The order has no effect because the two WHERE clauses select
                    ' different rows.
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ShipperAccountNumberValidator' WHERE FieldName = 'Shpr_Acct_No'")
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET HasSpecialDataMappingLogic = 1, DataMapperClassName = 'ReceiverLookupReferenceMapper' WHERE FieldName = 'Rcpt_LookupRef'")
                    ' DisplayName is tightened first of the six. It succeeds only if the copy
                    ' above found a display name for every template's FieldName.
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN DisplayName varchar(50) NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN RelatedFieldsIDs varchar(1000) NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN PerformValidationLogicBeforeImporting bit NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN ValidatorClassName varchar(250)  NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN HasSpecialDataMappingLogic bit NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN DataMapperClassName varchar(250) NOT NULL")


                    ''' End Service validation upload feature

                    ''begin quotations code
                    main.DB.ExecuteNonQuery("CREATE TABLE QuotesHeader(ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Reference varchar(50) NOT NULL, EntryDateTime datetime NOT NULL, AccountNumber varchar(20) NOT NULL, OriginCountry char(2) NOT NULL, OriginCity varchar(100) NOT NULL, OriginPostCode varchar(30) NOT NULL, OriginState varchar(100) NOT NULL, DestinationCountry char(2) NOT NULL, DestinationCity varchar(100) NOT NULL, DestinationPostCode varchar(30) NOT NULL, DestinationState varchar(100) NOT NULL, ProductGroup char(3) NOT NULL, Comments nvarchar(1000) NOT NULL, Services varchar(255) NOT NULL, CODAmount real NOT NULL, InsuranceAmount real NOT NULL, CODCurrency char(3) NOT NULL, InsuranceCurrency char(3) NOT NULL)")
                    ' QuotesDetail must be created after QuotesHeader because its QuoteHeaderID
                    ' carries a foreign key to QuotesHeader(ID), and the referenced table has to
                    ' exist when the key is declared. Both IDs are identity columns that start at
                    ' 1 and step by 1. Rates use decimal(18, 3), while weights use real.
                    main.DB.ExecuteNonQuery("CREATE TABLE QuotesDetail(ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, QuoteHeaderID int NOT NULL FOREIGN KEY REFERENCES QuotesHeader(ID), ProductType char(3) NOT NULL, Pieces int NOT NULL, WeightUnit char(2) NOT NULL, GrossWeightValue real NOT NULL, VolumetricWeightValue real NOT NULL, ChargeableWeightValue real NOT NULL, RateValue decimal(18, 3) NOT NULL, RateCurrencyCode char(3) NOT NULL, Dimensions nvarchar(2048) NOT NULL)")

                    ' The Quotations permission is inserted in an engine-specific form. On VistaDB
                    ' the row is given ID 49 explicitly; otherwise the ID column is left for the
                    ' database to assign.
                    If DBSettings.GetDBConnectionInformation().CurrentEngine = DBProvider.VistaDB Then
                        main.DB.ExecuteNonQuery("INSERT INTO Permissions (ID,Text, Module_ID) VALUES (49,'Able to manage the Quotations feature', 1)")
                    Else
                        ' No ID is supplied here. The grant below writes Permission_ID 49, so it
                        ' refers to this row only when the database has assigned it 49.
                        main.DB.ExecuteNonQuery("INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to manage the Quotations feature', 1)")
                    End If

                    ' INSERT...SELECT adds one grant row per existing user group, each with
                    ' Permission_ID 49 and Checked = 1; with four groups, four rows are added.
                    ' Groups created afterwards are not covered by this statement.
                    main.DB.ExecuteNonQuery("INSERT INTO UserGroupsPermissions (Group_ID ,Permission_ID ,Checked) SELECT " & _
                    "ID, 49, 1 FROM UserGroups ")
                    ''end quotations code

                    'begin sprint 33
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD AllowManualAWBNumberEntry BIT NULL")
                    ' Manual AWB number entry starts at 0 for every existing account before the
                    ' column is made NOT NULL.
                    main.DB.ExecuteNonQuery("UPDATE Accounts SET AllowManualAWBNumberEntry = 0")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN AllowManualAWBNumberEntry BIT NOT NULL")
                    ' Unlike the Rcpt_LookupRef insert, this one lists all fourteen columns. The
                    ' five feature columns are NOT NULL by now and were added without defaults, so
                    ' an insert that left them out would be refused.
                    main.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ImportType,FieldName,DisplayName,Required,EditorType,Sequence,Category,Prefix,DataType,RelatedFieldsIDs,PerformValidationLogicBeforeImporting,ValidatorClassName,HasSpecialDataMappingLogic,DataMapperClassName) " & _
                                            "VALUES " & _
                                            "(1,'Waybill_No','AWB Number',0,1,0,'Shipment Information','','Text','',0,'',0,'')")
                    'end sprint 33

                    'begin sprint 34
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD IsBlocked BIT NULL")
                    ' IsBlocked starts at 0 for every account, following the same add, fill,
                    ' tighten order as the columns above.
                    main.DB.ExecuteNonQuery("UPDATE Accounts SET IsBlocked = 0")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN IsBlocked BIT NOT NULL")
                    ' The refresh timestamp is added nullable, filled, then tightened, the same
                    ' way as the account flags.
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD LastAccountDetailsRefresh DATETIME NULL")
                    ' GETDATE() returns the database server's current date and time, so every
                    ' settings row records the moment of the upgrade as its last account refresh.
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET LastAccountDetailsRefresh = GETDATE()")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN LastAccountDetailsRefresh DATETIME NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD AccountRefreshMandatoryStatus BIT NULL")
                    ' AccountRefreshMandatoryStatus is set to 1 in every settings row before the
                    ' column is tightened.
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET AccountRefreshMandatoryStatus = 1")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN AccountRefreshMandatoryStatus BIT NOT NULL")
                    'end sprint 34

                    'begin sprint 36
                    SchemesDBChanges(main)
                    'end sprint 36

                    'begin sprint 37
                    ExportTemplatesDBChanges(main)
                    ' From the schemes step onward, the branch is a run of helper calls sharing
                    ' the open main instance. The branches for newer versions start part way down
                    ' this same run, so a new step added here also has to be added to each later
                    ' branch that should receive it.
                    LocalizationDBChanges(main)
                    'end sprint 37

                    'begin sprint 39
                    AccountRangesFix(main)
                    ' ImportFieldsDefinitionFix runs after AccountRangesFix. Both run only after
                    ' this branch has created the AccountRanges table and the import-definition
                    ' feature columns above.
                    ImportFieldsDefinitionFix(main)
                    'end sprint 39

                    'begin sprint 40
                    ShieldDBChanges(main)
                    ' ServicesDBChanges is called with no argument, so unlike its neighbours it is
                    ' not handed the main instance.
                    ServicesDBChanges()
                    ShipperReceiverEmailNotificationsDBChanges(main)
                    CompanyProductTypesDBChanges(main)
                    ChineseAndGeorgianLanguagesDBChanges(main)
                    ServicesImportFieldValidatorDBChanges(main)
                    AutoManifestingAfterPrintingDBChanges(main)
                    'end sprint 40

                    UpdateCommercialInvoicePrompt(main)
                    ' NewShieldLogic runs after UpdateCommercialInvoicePrompt and before the
                    ' cities, commercial invoice item and export ordering steps, and the shorter
                    ' branches below keep this order.
                    NewShieldLogic(main)

                    CitiesCorrectionsDbChanges(main)
                    CommercialInvoiceItemsDbChanges(main)
                    ExportFieldsOrderingChanges(main)

                    'begin sprint 44
                    SOSLinkDbChanges(main)
                    'end sprint 44

                    'begin sprint 45
                    GSTDbChanges(main)
                    'end sprint 45

                    'begin sprint 51
                    TurkishLanguageDbChanges(main)
                    ShieldAllShipmentsDbChanges(main)
                    ' GstRulesForJoAndSaDbChanges runs after TurkishLanguageDbChanges and
                    ' ShieldAllShipmentsDbChanges here. The branch for 6027 to 6029 starts
                    ' directly at this call.
                    GstRulesForJoAndSaDbChanges(main)
                    'end sprint 51

                    GstRulesForTnDbChanges(main)
                    'begin sprint 52
                    GstRulesForNzDbChanges(main)
                    AutoGenerateCommercialInvoiceForDOMDbChanges(main)
                    DefaultServicesForDomAndExpDbChanges(main)
                    GstRulesForTrDbChanges(main)
                    GstRulesForAllDbChanges(main)
                    ' In this branch GstRulesExportToExcel runs before GstRulesForIOSSDbChanges.
                    ' The branches for 6004 to 6012, and several newer ones, call the IOSS step
                    ' first.
                    GstRulesExportToExcel(main)
                    GstRulesForIOSSDbChanges(main)
                    'end sprint 52
                    GstRulesCODLimits(main)
                    ' The calls from GstRulesCODLimits to AddShortCodeImportDefinitions form a
                    ' tail shared by every branch down to 6042. The 6013 branch also places the
                    ' IOSS step inside it.
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    ' AddServicesToRUHEntity and AddShortCodeFieldsToGlobalDB are the only calls
                    ' in this tail made without the main instance.
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The new version is written only after every earlier step. If an exception
                    ' escapes part way through, the stored version is unchanged and the same
                    ' branch is chosen on the next run.
                    UpdateMainDBVersion(main)

                ElseIf dbMainSettings.Version = 6004 Then

                    ' A database at 6004 skips the waybill address columns and the
                    ' CitiesCorrections index rebuild and starts here. From the print settings
                    ' columns onward, this branch repeats the oldest branch's list.
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN Description_Of_Goods Nvarchar (255) NOT NULL")

                    '' Additional changes
                    main.DB.ExecuteNonQuery("Alter Table System_Settings Add ItemPrinter nvarchar(1024) NULL")
                    ' ItemForm, EnableItemPrinting, PrintItemsUpOnSaving and
                    ' CommercialInvoice_Copies follow ItemPrinter on the line above, all as
                    ' nullable columns.
                    main.DB.ExecuteNonQuery("Alter Table System_Settings Add ItemForm varchar(100) NULL")
                    main.DB.ExecuteNonQuery("Alter Table System_Settings Add EnableItemPrinting bit NULL")
                    main.DB.ExecuteNonQuery("Alter Table System_Settings Add PrintItemsUpOnSaving bit NULL")
                    main.DB.ExecuteNonQuery("Alter Table System_Settings Add CommercialInvoice_Copies int NULL")

                    ' The five unfiltered updates give each settings row empty printer and form
                    ' names, both flags off and one invoice copy. The 6005 branch omits this group
                    ' and the columns above.
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET ItemPrinter = ''")
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET ItemForm = ''")
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET EnableItemPrinting = 0")
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET PrintItemsUpOnSaving = 0")
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET CommercialInvoice_Copies = 1")

                    ' EntityDefaultWeightUnit is the first step, after the goods description
                    ' change, that the 6005 branch shares with this one.
                    main.DB.ExecuteNonQuery("Alter Table System_Settings Add EntityDefaultWeightUnit varchar(2) NULL")
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET EntityDefaultWeightUnit = 'KG'")

                    ' IsManifestToFile goes through add, fill with 0, and tighten. The 6006 branch
                    ' resumes at this point after its own description change.
                    main.DB.ExecuteNonQuery("ALTER TABLE Manifests ADD IsManifestToFile BIT NULL")
                    main.DB.ExecuteNonQuery("UPDATE Manifests SET IsManifestToFile = 0")
                    main.DB.ExecuteNonQuery("ALTER TABLE Manifests ALTER COLUMN IsManifestToFile  BIT NOT NULL")

                    ' Only the rcpt_city definition of import type 1 loses its required flag.
                    main.DB.ExecuteNonQuery("update importfielddefinitions set required = 0 where importtype = 1 and fieldname = 'rcpt_city'")
                    ' Overwrites the link in every settings row with the same fixed address.
                    main.DB.ExecuteNonQuery("update System_Settings set WhatNewLink = 'http://www.carrier.example/news/item.aspx?id=9e1af5bb-4b3a-4dd0-b2af-6228dad532cc'")


                    ''' Begin account ranges code
                    main.DB.ExecuteNonQuery("CREATE TABLE AccountRanges(ID int NOT NULL, ProductGroup char(3) NOT NULL, FromWaybill bigint NOT NULL, ToWaybill bigint NOT NULL, CurrentWaybill bigint NOT NULL, LastUsed datetime NOT NULL, TS datetime NOT NULL, RangeType int NOT NULL, Active bit NOT NULL, AccountID int NOT NULL)")
                    ' The account range type columns are added after the AccountRanges table is
                    ' created on the line above, and both start at 0.
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD RangeTypeEXP INT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD RangeTypeDOM INT NULL")
                    ' Filling both columns in one update lets both NOT NULL changes that follow
                    ' succeed.
                    main.DB.ExecuteNonQuery("UPDATE Accounts SET RangeTypeEXP = 0, RangeTypeDOM = 0")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN RangeTypeEXP INT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN RangeTypeDOM INT NOT NULL")
                    ' Waybills gain RangeType, and on the next line every existing one is set to 2
                    ' before the column is tightened.
                    main.DB.ExecuteNonQuery("ALTER TABLE Waybills ADD RangeType INT NULL")
                    main.DB.ExecuteNonQuery("UPDATE Waybills SET RangeType = 2")
                    main.DB.ExecuteNonQuery("ALTER TABLE Waybills ALTER COLUMN RangeType INT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE Waybills ALTER COLUMN RangeType INT NOT NULL")
                    ''' End account ranges code

                    ''' Begin Multi-locations code
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD PrintingMode INT NULL")
                    ' Waybill_ExtraCopies defaults to 0 at once; PrintingMode has to wait for the
                    ' batch below.
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD Waybill_ExtraCopies INT NULL")
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET Waybill_ExtraCopies = 0")
                    ' Worked example: with one settings row holding Waybill_Copies = 1, the IF is
                    ' true, PrintingMode becomes 2 and the copy count stays 1. With Waybill_Copies
                    ' = 4, the ELSE sets mode 3 and leaves 3 copies.
                    main.DB.ExecuteNonQuery("IF EXISTS (SELECT * FROM System_Settings WHERE Waybill_Copies = 1) " & _
                                            " BEGIN UPDATE System_Settings SET PrintingMode = 2 END " & _
                                            "ELSE " & _
                                            " BEGIN UPDATE System_Settings SET PrintingMode = 3, Waybill_Copies = Waybill_Copies - 1 END")
                    ' Tightening PrintingMode depends on the batch above having set it in every
                    ' row.
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN PrintingMode INT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN Waybill_ExtraCopies INT NOT NULL")
                    ''' End Multi-locations code

                    ''' Begin Service validation upload feature
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD RelatedFieldsIDs VARCHAR(1000) NULL")
                    ' The five feature columns of ImportFieldDefinitions are added nullable here
                    ' and stay so until the block of five ALTER COLUMN statements below.
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD PerformValidationLogicBeforeImporting BIT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD ValidatorClassName VARCHAR(250) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD HasSpecialDataMappingLogic BIT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD DataMapperClassName VARCHAR(250) NULL")

                    ''add the new import fields definitions for the receiver lookup reference feature
                    main.DB.ExecuteNonQuery("INSERT INTO dbo.ImportFieldDefinitions (ImportType,FieldName,DisplayName,Required,EditorType,Sequence,Category,Prefix,DataType) " & _
                                            "VALUES " & _
                                            "(1,'Rcpt_LookupRef','Lookup Reference',0,1,0,'Receiver Details','','Text')")
                    ' Clears RelatedFieldsIDs for all definitions, including the Rcpt_LookupRef
                    ' row inserted just before, which the next update then fills.
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET RelatedFieldsIDs = ''")
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET RelatedFieldsIDs = '2,3,4,5,6,7,8,9,10,11,12' WHERE FieldName = 'Rcpt_LookupRef'")
                    ' Two separate blanket updates reset the validation flag and the class name,
                    ' and together they must precede both targeted updates.
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET PerformValidationLogicBeforeImporting = 0")
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET ValidatorClassName = ''")
                    ' Shpr_Acct_No is given a validator here, and Rcpt_LookupRef gets its own on
                    ' the next line. No other definition has the flag set to 1 after this block.
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ShipperAccountNumberValidator' WHERE FieldName = 'Shpr_Acct_No'")
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ReceiverLookupReferenceValidator' WHERE FieldName = 'Rcpt_LookupRef'")
                    ' Mapper columns are reset for all rows, then set for Rcpt_LookupRef only.
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET HasSpecialDataMappingLogic = 0, DataMapperClassName = ''")
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET HasSpecialDataMappingLogic = 1, DataMapperClassName = 'ReceiverLookupReferenceMapper' WHERE FieldName = 'Rcpt_LookupRef'")
                    ' These five alters succeed only because the updates above left no NULL in any
                    ' of the five columns.
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN RelatedFieldsIDs VARCHAR(1000) NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN PerformValidationLogicBeforeImporting BIT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN ValidatorClassName VARCHAR(250) NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN HasSpecialDataMappingLogic BIT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN DataMapperClassName VARCHAR(250) NOT NULL")

                    ' The template columns are added in the same nullable form and then filled
                    ' from, or set to match, the import definitions.
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD DisplayName varchar(50) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD RelatedFieldsIDs varchar(1000) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD PerformValidationLogicBeforeImporting bit NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD ValidatorClassName varchar(250)  NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD HasSpecialDataMappingLogic bit NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD DataMapperClassName varchar(250) NULL")

                    ' Worked example: if two definitions named Rcpt_City both show 'City',
                    ' DISTINCT folds them into one value and the template row gets 'City'. If one
                    ' showed 'Town' instead, the subquery would yield two values and the statement
                    ' would fail.
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET TemplatesDetails.DisplayName = " & _
                                            "(SELECT DISTINCT ImportFieldDefinitions.DisplayName FROM ImportFieldDefinitions WHERE ImportFieldDefinitions.FieldName = TemplatesDetails.FieldName)")
                    ' Resets every template row's feature columns in one statement, so the
                    ' targeted updates that follow only have to set the exceptions.
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET RelatedFieldsIDs = '', " & _
                                            " PerformValidationLogicBeforeImporting = 0, ValidatorClassName = '', HasSpecialDataMappingLogic = 0, DataMapperClassName = ''")
                    ' The template list for Rcpt_LookupRef is the same eleven IDs given to its
                    ' definition.
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET RelatedFieldsIDs = '2,3,4,5,6,7,8,9,10,11,12' WHERE FieldName = 'Rcpt_LookupRef'")
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ReceiverLookupReferenceValidator' WHERE FieldName = 'Rcpt_LookupRef'")
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ShipperAccountNumberValidator' WHERE FieldName = 'Shpr_Acct_No'")
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET HasSpecialDataMappingLogic = 1, DataMapperClassName = 'ReceiverLookupReferenceMapper' WHERE FieldName = 'Rcpt_LookupRef'")
                    ' The six template columns can be tightened only once the updates above have
                    ' filled them for every row.
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN DisplayName varchar(50) NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN RelatedFieldsIDs varchar(1000) NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN PerformValidationLogicBeforeImporting bit NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN ValidatorClassName varchar(250)  NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN HasSpecialDataMappingLogic bit NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN DataMapperClassName varchar(250) NOT NULL")


                    ''' End Service validation upload feature

                    ''begin quotations code
                    main.DB.ExecuteNonQuery("CREATE TABLE QuotesHeader(ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Reference varchar(50) NOT NULL, EntryDateTime datetime NOT NULL, AccountNumber varchar(20) NOT NULL, OriginCountry char(2) NOT NULL, OriginCity varchar(100) NOT NULL, OriginPostCode varchar(30) NOT NULL, OriginState varchar(100) NOT NULL, DestinationCountry char(2) NOT NULL, DestinationCity varchar(100) NOT NULL, DestinationPostCode varchar(30) NOT NULL, DestinationState varchar(100) NOT NULL, ProductGroup char(3) NOT NULL, Comments nvarchar(1000) NOT NULL, Services varchar(255) NOT NULL, CODAmount real NOT NULL, InsuranceAmount real NOT NULL, CODCurrency char(3) NOT NULL, InsuranceCurrency char(3) NOT NULL)")
                    ' The detail table references the header table through a foreign key, so the
                    ' header must exist first, and a detail row cannot point at a missing header.
                    main.DB.ExecuteNonQuery("CREATE TABLE QuotesDetail(ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, QuoteHeaderID int NOT NULL FOREIGN KEY REFERENCES QuotesHeader(ID), ProductType char(3) NOT NULL, Pieces int NOT NULL, WeightUnit char(2) NOT NULL, GrossWeightValue real NOT NULL, VolumetricWeightValue real NOT NULL, ChargeableWeightValue real NOT NULL, RateValue decimal(18, 3) NOT NULL, RateCurrencyCode char(3) NOT NULL, Dimensions nvarchar(2048) NOT NULL)")

                    ' Which insert runs depends on the engine reported by the connection
                    ' information, read here once for this block.
                    If DBSettings.GetDBConnectionInformation().CurrentEngine = DBProvider.VistaDB Then
                        ' VistaDB receives the permission with its ID written explicitly as 49.
                        main.DB.ExecuteNonQuery("INSERT INTO Permissions (ID,Text, Module_ID) VALUES (49,'Able to manage the Quotations feature', 1)")
                    Else
                        ' On the other engine the ID is generated, while the grant below still
                        ' uses 49.
                        main.DB.ExecuteNonQuery("INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to manage the Quotations feature', 1)")
                    End If

                    ' Adds one checked grant of permission 49 for each user group that exists now.
                    main.DB.ExecuteNonQuery("INSERT INTO UserGroupsPermissions (Group_ID ,Permission_ID ,Checked) SELECT " & _
                    "ID, 49, 1 FROM UserGroups ")
                    ''end quotations code

                    'begin sprint 33
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD AllowManualAWBNumberEntry BIT NULL")
                    ' Every account starts with manual AWB number entry at 0.
                    main.DB.ExecuteNonQuery("UPDATE Accounts SET AllowManualAWBNumberEntry = 0")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN AllowManualAWBNumberEntry BIT NOT NULL")
                    ' The fourteen-column form is needed because the feature columns are NOT NULL
                    ' by this point. The empty strings and zeros match the reset values given to
                    ' other rows.
                    main.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ImportType,FieldName,DisplayName,Required,EditorType,Sequence,Category,Prefix,DataType,RelatedFieldsIDs,PerformValidationLogicBeforeImporting,ValidatorClassName,HasSpecialDataMappingLogic,DataMapperClassName) " & _
                                            "VALUES " & _
                                            "(1,'Waybill_No','AWB Number',0,1,0,'Shipment Information','','Text','',0,'',0,'')")
                    'end sprint 33

                    'begin sprint 34
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD IsBlocked BIT NULL")
                    ' IsBlocked is filled with 0 before tightening, like the other account flags.
                    main.DB.ExecuteNonQuery("UPDATE Accounts SET IsBlocked = 0")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN IsBlocked BIT NOT NULL")
                    ' LastAccountDetailsRefresh gets the server's current time through GETDATE()
                    ' before it is made NOT NULL.
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD LastAccountDetailsRefresh DATETIME NULL")
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET LastAccountDetailsRefresh = GETDATE()")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN LastAccountDetailsRefresh DATETIME NOT NULL")
                    ' AccountRefreshMandatoryStatus follows with value 1 and the same tightening.
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD AccountRefreshMandatoryStatus BIT NULL")
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET AccountRefreshMandatoryStatus = 1")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN AccountRefreshMandatoryStatus BIT NOT NULL")
                    'end sprint 34

                    'begin sprint 36
                    SchemesDBChanges(main)
                    'end sprint 36

                    'begin sprint 37
                    ExportTemplatesDBChanges(main)
                    ' LocalizationDBChanges runs right after ExportTemplatesDBChanges, and the
                    ' 6014 branch begins at this call.
                    LocalizationDBChanges(main)
                    'end sprint 37

                    'begin sprint 39
                    AccountRangesFix(main)
                    ' This call and AccountRangesFix just above are where the 6015 branch begins.
                    ImportFieldsDefinitionFix(main)
                    'end sprint 39

                    'begin sprint 40
                    ShieldDBChanges(main)
                    ' ServicesDBChanges takes no argument and so is not passed the main instance.
                    ' The 6016 branch still calls it, while the 6017 branch starts after it.
                    ServicesDBChanges()
                    ShipperReceiverEmailNotificationsDBChanges(main)
                    CompanyProductTypesDBChanges(main)
                    ChineseAndGeorgianLanguagesDBChanges(main)
                    ServicesImportFieldValidatorDBChanges(main)
                    AutoManifestingAfterPrintingDBChanges(main)
                    'end sprint 40

                    UpdateCommercialInvoicePrompt(main)
                    ' NewShieldLogic keeps its place after UpdateCommercialInvoicePrompt, and the
                    ' 6020 branch opens with this pair.
                    NewShieldLogic(main)

                    CitiesCorrectionsDbChanges(main)
                    CommercialInvoiceItemsDbChanges(main)
                    ' ExportFieldsOrderingChanges ends the group that the 6021 branch starts with
                    ' CitiesCorrectionsDbChanges.
                    ExportFieldsOrderingChanges(main)

                    'begin sprint 44
                    SOSLinkDbChanges(main)
                    'end sprint 44

                    'begin sprint 45
                    GSTDbChanges(main)
                    'end sprint 45

                    'begin sprint 51
                    TurkishLanguageDbChanges(main)
                    ' ShieldAllShipmentsDbChanges follows TurkishLanguageDbChanges. The 6026
                    ' branch starts with this pair, while the 6027 to 6029 branch skips both.
                    ShieldAllShipmentsDbChanges(main)
                    GstRulesForJoAndSaDbChanges(main)
                    'end sprint 51

                    GstRulesForTnDbChanges(main)
                    'begin sprint 52
                    GstRulesForNzDbChanges(main)
                    AutoGenerateCommercialInvoiceForDOMDbChanges(main)
                    DefaultServicesForDomAndExpDbChanges(main)
                    GstRulesForTrDbChanges(main)
                    GstRulesForAllDbChanges(main)
                    ' Here GstRulesForIOSSDbChanges runs before GstRulesExportToExcel, the
                    ' opposite of the oldest branch.
                    GstRulesForIOSSDbChanges(main)
                    GstRulesExportToExcel(main)
                    'end sprint 52
                    GstRulesCODLimits(main)
                    ' The common tail follows: GstRulesCODLimits, GstRulesCollectionInvalidCities
                    ' and GstRulesShprRefNo2 come first, then the Add steps.
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    ' AddServicesToRUHEntity takes no argument, so the main instance is not passed
                    ' to it.
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    ' AddShortCodeFieldsToGlobalDB is likewise called without main, between the
                    ' two short-code calls that receive it.
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' Writes the new version last, after every step of the 6004 list has returned.
                    UpdateMainDBVersion(main)

                ElseIf dbMainSettings.Version = 6005 Then

                    ' A database at 6005 already has the print settings columns, so after the
                    ' goods description change it goes straight to the default weight unit.
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN Description_Of_Goods Nvarchar (255) NOT NULL")

                    ' The weight unit column is added as nullable and given 'KG' on the next line,
                    ' but is not tightened afterwards.
                    main.DB.ExecuteNonQuery("Alter Table System_Settings Add EntityDefaultWeightUnit varchar(2) NULL")
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET EntityDefaultWeightUnit = 'KG'")

                    ' Manifests follow the add, fill, tighten order, with 0 as the fill value.
                    main.DB.ExecuteNonQuery("ALTER TABLE Manifests ADD IsManifestToFile BIT NULL")
                    main.DB.ExecuteNonQuery("UPDATE Manifests SET IsManifestToFile = 0")
                    main.DB.ExecuteNonQuery("ALTER TABLE Manifests ALTER COLUMN IsManifestToFile  BIT NOT NULL")

                    ' Relaxes only the rcpt_city definition for import type 1.
                    main.DB.ExecuteNonQuery("update importfielddefinitions set required = 0 where importtype = 1 and fieldname = 'rcpt_city'")
                    main.DB.ExecuteNonQuery("update System_Settings set WhatNewLink = 'http://www.carrier.example/news/item.aspx?id=9e1af5bb-4b3a-4dd0-b2af-6228dad532cc'")


                    ''' Begin account ranges code
                    main.DB.ExecuteNonQuery("CREATE TABLE AccountRanges(ID int NOT NULL, ProductGroup char(3) NOT NULL, FromWaybill bigint NOT NULL, ToWaybill bigint NOT NULL, CurrentWaybill bigint NOT NULL, LastUsed datetime NOT NULL, TS datetime NOT NULL, RangeType int NOT NULL, Active bit NOT NULL, AccountID int NOT NULL)")
                    ' Account range type columns start at 0 on every account; the table created
                    ' just above starts empty.
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD RangeTypeEXP INT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD RangeTypeDOM INT NULL")
                    main.DB.ExecuteNonQuery("UPDATE Accounts SET RangeTypeEXP = 0, RangeTypeDOM = 0")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN RangeTypeEXP INT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN RangeTypeDOM INT NOT NULL")
                    ' Existing waybills are given RangeType 2 by the next update, and after that
                    ' the column cannot hold NULL.
                    main.DB.ExecuteNonQuery("ALTER TABLE Waybills ADD RangeType INT NULL")
                    main.DB.ExecuteNonQuery("UPDATE Waybills SET RangeType = 2")
                    main.DB.ExecuteNonQuery("ALTER TABLE Waybills ALTER COLUMN RangeType INT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE Waybills ALTER COLUMN RangeType INT NOT NULL")
                    ''' End account ranges code

                    ''' Begin Multi-locations code
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD PrintingMode INT NULL")
                    ' The extra-copies column starts at 0 in every settings row.
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD Waybill_ExtraCopies INT NULL")
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET Waybill_ExtraCopies = 0")
                    ' Only the presence of at least one row with Waybill_Copies = 1 is tested, not
                    ' each row on its own. With two rows holding 1 and 2, both get mode 2 and keep
                    ' their counts.
                    main.DB.ExecuteNonQuery("IF EXISTS (SELECT * FROM System_Settings WHERE Waybill_Copies = 1) " & _
                                            " BEGIN UPDATE System_Settings SET PrintingMode = 2 END " & _
                                            "ELSE " & _
                                            " BEGIN UPDATE System_Settings SET PrintingMode = 3, Waybill_Copies = Waybill_Copies - 1 END")
                    ' Both printing columns are tightened once the batch has run.
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN PrintingMode INT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN Waybill_ExtraCopies INT NOT NULL")
                    ''' End Multi-locations code

                    ''' Begin Service validation upload feature
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD RelatedFieldsIDs VARCHAR(1000) NULL")
                    ' The import-definition feature columns follow the same add, fill, tighten
                    ' order as in the older branches.
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD PerformValidationLogicBeforeImporting BIT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD ValidatorClassName VARCHAR(250) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD HasSpecialDataMappingLogic BIT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD DataMapperClassName VARCHAR(250) NULL")

                    ''add the new import fields definitions for the receiver lookup reference feature
                    main.DB.ExecuteNonQuery("INSERT INTO dbo.ImportFieldDefinitions (ImportType,FieldName,DisplayName,Required,EditorType,Sequence,Category,Prefix,DataType) " & _
                                            "VALUES " & _
                                            "(1,'Rcpt_LookupRef','Lookup Reference',0,1,0,'Receiver Details','','Text')")
                    ' The blanket reset of the related IDs precedes the Rcpt_LookupRef update on
                    ' the next line.
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET RelatedFieldsIDs = ''")
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET RelatedFieldsIDs = '2,3,4,5,6,7,8,9,10,11,12' WHERE FieldName = 'Rcpt_LookupRef'")
                    ' The validation flag and class name are reset for all rows before the two
                    ' named fields are switched on.
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET PerformValidationLogicBeforeImporting = 0")
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET ValidatorClassName = ''")
                    ' Sets the Shpr_Acct_No validator name and flag in one statement.
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ShipperAccountNumberValidator' WHERE FieldName = 'Shpr_Acct_No'")
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ReceiverLookupReferenceValidator' WHERE FieldName = 'Rcpt_LookupRef'")
                    ' The mapper flag and name are reset together, then set for Rcpt_LookupRef.
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET HasSpecialDataMappingLogic = 0, DataMapperClassName = ''")
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET HasSpecialDataMappingLogic = 1, DataMapperClassName = 'ReceiverLookupReferenceMapper' WHERE FieldName = 'Rcpt_LookupRef'")
                    ' Tightening comes after every fill, so no NULL is left in these columns.
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN RelatedFieldsIDs VARCHAR(1000) NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN PerformValidationLogicBeforeImporting BIT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN ValidatorClassName VARCHAR(250) NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN HasSpecialDataMappingLogic BIT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN DataMapperClassName VARCHAR(250) NOT NULL")

                    ' The template columns mirror the definition columns and start nullable.
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD DisplayName varchar(50) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD RelatedFieldsIDs varchar(1000) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD PerformValidationLogicBeforeImporting bit NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD ValidatorClassName varchar(250)  NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD HasSpecialDataMappingLogic bit NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD DataMapperClassName varchar(250) NULL")

                    ' Template rows copy their DisplayName from the definition with the same
                    ' FieldName. A missing match leaves NULL, and more than one distinct name
                    ' stops the statement.
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET TemplatesDetails.DisplayName = " & _
                                            "(SELECT DISTINCT ImportFieldDefinitions.DisplayName FROM ImportFieldDefinitions WHERE ImportFieldDefinitions.FieldName = TemplatesDetails.FieldName)")
                    ' All template rows get empty and zero feature values before the named fields
                    ' are set.
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET RelatedFieldsIDs = '', " & _
                                            " PerformValidationLogicBeforeImporting = 0, ValidatorClassName = '', HasSpecialDataMappingLogic = 0, DataMapperClassName = ''")
                    ' Rcpt_LookupRef templates get the eleven-ID list.
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET RelatedFieldsIDs = '2,3,4,5,6,7,8,9,10,11,12' WHERE FieldName = 'Rcpt_LookupRef'")
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ReceiverLookupReferenceValidator' WHERE FieldName = 'Rcpt_LookupRef'")
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ShipperAccountNumberValidator' WHERE FieldName = 'Shpr_Acct_No'")
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET HasSpecialDataMappingLogic = 1, DataMapperClassName = 'ReceiverLookupReferenceMapper' WHERE FieldName = 'Rcpt_LookupRef'")
                    ' The six template columns are tightened after they have been filled.
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN DisplayName varchar(50) NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN RelatedFieldsIDs varchar(1000) NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN PerformValidationLogicBeforeImporting bit NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN ValidatorClassName varchar(250)  NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN HasSpecialDataMappingLogic bit NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN DataMapperClassName varchar(250) NOT NULL")


                    ''' End Service validation upload feature

                    ''begin quotations code
                    main.DB.ExecuteNonQuery("CREATE TABLE QuotesHeader(ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Reference varchar(50) NOT NULL, EntryDateTime datetime NOT NULL, AccountNumber varchar(20) NOT NULL, OriginCountry char(2) NOT NULL, OriginCity varchar(100) NOT NULL, OriginPostCode varchar(30) NOT NULL, OriginState varchar(100) NOT NULL, DestinationCountry char(2) NOT NULL, DestinationCity varchar(100) NOT NULL, DestinationPostCode varchar(30) NOT NULL, DestinationState varchar(100) NOT NULL, ProductGroup char(3) NOT NULL, Comments nvarchar(1000) NOT NULL, Services varchar(255) NOT NULL, CODAmount real NOT NULL, InsuranceAmount real NOT NULL, CODCurrency char(3) NOT NULL, InsuranceCurrency char(3) NOT NULL)")
                    ' The foreign key from QuotesDetail to QuotesHeader fixes the creation order:
                    ' header first, detail second.
                    main.DB.ExecuteNonQuery("CREATE TABLE QuotesDetail(ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, QuoteHeaderID int NOT NULL FOREIGN KEY REFERENCES QuotesHeader(ID), ProductType char(3) NOT NULL, Pieces int NOT NULL, WeightUnit char(2) NOT NULL, GrossWeightValue real NOT NULL, VolumetricWeightValue real NOT NULL, ChargeableWeightValue real NOT NULL, RateValue decimal(18, 3) NOT NULL, RateCurrencyCode char(3) NOT NULL, Dimensions nvarchar(2048) NOT NULL)")

                    ' The engine check picks between an explicit ID of 49 and a generated ID for
                    ' the permission row.
                    If DBSettings.GetDBConnectionInformation().CurrentEngine = DBProvider.VistaDB Then
                        main.DB.ExecuteNonQuery("INSERT INTO Permissions (ID,Text, Module_ID) VALUES (49,'Able to manage the Quotations feature', 1)")
                    Else
                        ' The generated ID must come out as 49 for the grant below to match this
                        ' row.
                        main.DB.ExecuteNonQuery("INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to manage the Quotations feature', 1)")
                    End If

                    ' One grant row per current user group, all for permission 49 and all checked.
                    main.DB.ExecuteNonQuery("INSERT INTO UserGroupsPermissions (Group_ID ,Permission_ID ,Checked) SELECT " & _
                    "ID, 49, 1 FROM UserGroups ")
                    ''end quotations code

                    'begin sprint 33
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD AllowManualAWBNumberEntry BIT NULL")
                    ' Manual AWB entry starts at 0 for all accounts.
                    main.DB.ExecuteNonQuery("UPDATE Accounts SET AllowManualAWBNumberEntry = 0")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN AllowManualAWBNumberEntry BIT NOT NULL")
                    ' All fourteen columns are listed because the five feature columns no longer
                    ' accept NULL.
                    main.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ImportType,FieldName,DisplayName,Required,EditorType,Sequence,Category,Prefix,DataType,RelatedFieldsIDs,PerformValidationLogicBeforeImporting,ValidatorClassName,HasSpecialDataMappingLogic,DataMapperClassName) " & _
                                            "VALUES " & _
                                            "(1,'Waybill_No','AWB Number',0,1,0,'Shipment Information','','Text','',0,'',0,'')")
                    'end sprint 33

                    'begin sprint 34
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD IsBlocked BIT NULL")
                    ' IsBlocked starts at 0 for all accounts.
                    main.DB.ExecuteNonQuery("UPDATE Accounts SET IsBlocked = 0")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN IsBlocked BIT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD LastAccountDetailsRefresh DATETIME NULL")
                    ' GETDATE() stamps every settings row with the server's time at upgrade.
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET LastAccountDetailsRefresh = GETDATE()")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN LastAccountDetailsRefresh DATETIME NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD AccountRefreshMandatoryStatus BIT NULL")
                    ' Mandatory refresh status starts at 1 in every settings row.
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET AccountRefreshMandatoryStatus = 1")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN AccountRefreshMandatoryStatus BIT NOT NULL")
                    'end sprint 34

                    'begin sprint 36
                    SchemesDBChanges(main)
                    'end sprint 36

                    'begin sprint 37
                    ExportTemplatesDBChanges(main)
                    ' From here, the 6005 list is the same run of helper calls as in the 6004
                    ' branch, in the same order.
                    LocalizationDBChanges(main)
                    'end sprint 37

                    'begin sprint 39
                    AccountRangesFix(main)
                    ImportFieldsDefinitionFix(main)
                    'end sprint 39

                    'begin sprint 40
                    ShieldDBChanges(main)
                    ' ServicesDBChanges is called without main here too.
                    ServicesDBChanges()
                    ShipperReceiverEmailNotificationsDBChanges(main)
                    CompanyProductTypesDBChanges(main)
                    ChineseAndGeorgianLanguagesDBChanges(main)
                    ServicesImportFieldValidatorDBChanges(main)
                    AutoManifestingAfterPrintingDBChanges(main)
                    'end sprint 40

                    UpdateCommercialInvoicePrompt(main)
                    NewShieldLogic(main)

                    CitiesCorrectionsDbChanges(main)
                    CommercialInvoiceItemsDbChanges(main)
                    ExportFieldsOrderingChanges(main)

                    'begin sprint 44
                    SOSLinkDbChanges(main)
                    'end sprint 44

                    'begin sprint 45
                    GSTDbChanges(main)
                    'end sprint 45

                    'begin sprint 51
                    TurkishLanguageDbChanges(main)
                    ShieldAllShipmentsDbChanges(main)
                    GstRulesForJoAndSaDbChanges(main)
                    'end sprint 51

                    GstRulesForTnDbChanges(main)
                    'begin sprint 52
                    GstRulesForNzDbChanges(main)
                    AutoGenerateCommercialInvoiceForDOMDbChanges(main)
                    DefaultServicesForDomAndExpDbChanges(main)
                    GstRulesForTrDbChanges(main)
                    GstRulesForAllDbChanges(main)
                    ' IOSS runs before export to Excel, matching the 6004 branch.
                    GstRulesForIOSSDbChanges(main)
                    GstRulesExportToExcel(main)
                    'end sprint 52
                    GstRulesCODLimits(main)
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    ' AddServicesToRUHEntity is called with no argument.
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written after the last helper returns.
                    UpdateMainDBVersion(main)

                ElseIf dbMainSettings.Version = 6006 Then

                    ' A database at 6006 already has the print columns and the default weight
                    ' unit, so after the goods description change it continues with the manifest
                    ' column.
                    main.DB.ExecuteNonQuery("ALTER TABLE waybills ALTER COLUMN Description_Of_Goods Nvarchar (255) NOT NULL")

                    ' IsManifestToFile is added, set to 0 for every manifest, and then tightened.
                    main.DB.ExecuteNonQuery("ALTER TABLE Manifests ADD IsManifestToFile BIT NULL")
                    main.DB.ExecuteNonQuery("UPDATE Manifests SET IsManifestToFile = 0")
                    main.DB.ExecuteNonQuery("ALTER TABLE Manifests ALTER COLUMN IsManifestToFile  BIT NOT NULL")

                    ' The rcpt_city definition of import type 1 becomes optional.
                    main.DB.ExecuteNonQuery("update importfielddefinitions set required = 0 where importtype = 1 and fieldname = 'rcpt_city'")
                    main.DB.ExecuteNonQuery("update System_Settings set WhatNewLink = 'http://www.carrier.example/news/item.aspx?id=9e1af5bb-4b3a-4dd0-b2af-6228dad532cc'")


                    ''' Begin account ranges code
                    main.DB.ExecuteNonQuery("CREATE TABLE AccountRanges(ID int NOT NULL, ProductGroup char(3) NOT NULL, FromWaybill bigint NOT NULL, ToWaybill bigint NOT NULL, CurrentWaybill bigint NOT NULL, LastUsed datetime NOT NULL, TS datetime NOT NULL, RangeType int NOT NULL, Active bit NOT NULL, AccountID int NOT NULL)")
                    ' Range type columns are added to Accounts after the AccountRanges table
                    ' exists.
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD RangeTypeEXP INT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD RangeTypeDOM INT NULL")
                    main.DB.ExecuteNonQuery("UPDATE Accounts SET RangeTypeEXP = 0, RangeTypeDOM = 0")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN RangeTypeEXP INT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN RangeTypeDOM INT NOT NULL")
                    ' Waybills receive RangeType, which is filled with 2 on the next line.
                    main.DB.ExecuteNonQuery("ALTER TABLE Waybills ADD RangeType INT NULL")
                    main.DB.ExecuteNonQuery("UPDATE Waybills SET RangeType = 2")
                    main.DB.ExecuteNonQuery("ALTER TABLE Waybills ALTER COLUMN RangeType INT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE Waybills ALTER COLUMN RangeType INT NOT NULL")
                    ''' End account ranges code

                    ''' Begin Multi-locations code
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD PrintingMode INT NULL")
                    ' PrintingMode and Waybill_ExtraCopies are added here, and only the latter is
                    ' filled directly.
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD Waybill_ExtraCopies INT NULL")
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET Waybill_ExtraCopies = 0")
                    ' Worked example with no row holding 1: Waybill_Copies values 2 and 5 become 1
                    ' and 4, and both rows get PrintingMode 3.
                    main.DB.ExecuteNonQuery("IF EXISTS (SELECT * FROM System_Settings WHERE Waybill_Copies = 1) " & _
                                            " BEGIN UPDATE System_Settings SET PrintingMode = 2 END " & _
                                            "ELSE " & _
                                            " BEGIN UPDATE System_Settings SET PrintingMode = 3, Waybill_Copies = Waybill_Copies - 1 END")
                    ' The printing columns are tightened after the batch.
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN PrintingMode INT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN Waybill_ExtraCopies INT NOT NULL")
                    ''' End Multi-locations code

                    ''' Begin Service validation upload feature
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD RelatedFieldsIDs VARCHAR(1000) NULL")
                    ' The validator and mapper columns are added nullable, in the same order they
                    ' are later tightened.
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD PerformValidationLogicBeforeImporting BIT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD ValidatorClassName VARCHAR(250) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD HasSpecialDataMappingLogic BIT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD DataMapperClassName VARCHAR(250) NULL")

                    ''add the new import fields definitions for the receiver lookup reference feature
                    main.DB.ExecuteNonQuery("INSERT INTO dbo.ImportFieldDefinitions (ImportType,FieldName,DisplayName,Required,EditorType,Sequence,Category,Prefix,DataType) " & _
                                            "VALUES " & _
                                            "(1,'Rcpt_LookupRef','Lookup Reference',0,1,0,'Receiver Details','','Text')")
                    ' Resets RelatedFieldsIDs for all rows before the Rcpt_LookupRef list is
                    ' written.
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET RelatedFieldsIDs = ''")
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET RelatedFieldsIDs = '2,3,4,5,6,7,8,9,10,11,12' WHERE FieldName = 'Rcpt_LookupRef'")
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET PerformValidationLogicBeforeImporting = 0")
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET ValidatorClassName = ''")
                    ' Shpr_Acct_No gets its validator flag and name together.
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ShipperAccountNumberValidator' WHERE FieldName = 'Shpr_Acct_No'")
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ReceiverLookupReferenceValidator' WHERE FieldName = 'Rcpt_LookupRef'")
                    ' Mapper values are reset for all rows, then set for Rcpt_LookupRef on the
                    ' next line.
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET HasSpecialDataMappingLogic = 0, DataMapperClassName = ''")
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET HasSpecialDataMappingLogic = 1, DataMapperClassName = 'ReceiverLookupReferenceMapper' WHERE FieldName = 'Rcpt_LookupRef'")
                    ' The five definition columns are tightened only after all the updates above.
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN RelatedFieldsIDs VARCHAR(1000) NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN PerformValidationLogicBeforeImporting BIT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN ValidatorClassName VARCHAR(250) NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN HasSpecialDataMappingLogic BIT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN DataMapperClassName VARCHAR(250) NOT NULL")

                    ' Template columns start nullable, like the definition ones.
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD DisplayName varchar(50) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD RelatedFieldsIDs varchar(1000) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD PerformValidationLogicBeforeImporting bit NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD ValidatorClassName varchar(250)  NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD HasSpecialDataMappingLogic bit NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD DataMapperClassName varchar(250) NULL")

                    ' DisplayName comes from the matching definition. It must find exactly one
                    ' distinct name per FieldName for the NOT NULL change below to succeed.
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET TemplatesDetails.DisplayName = " & _
                                            "(SELECT DISTINCT ImportFieldDefinitions.DisplayName FROM ImportFieldDefinitions WHERE ImportFieldDefinitions.FieldName = TemplatesDetails.FieldName)")
                    ' A blanket template reset runs before the named field updates.
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET RelatedFieldsIDs = '', " & _
                                            " PerformValidationLogicBeforeImporting = 0, ValidatorClassName = '', HasSpecialDataMappingLogic = 0, DataMapperClassName = ''")
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET RelatedFieldsIDs = '2,3,4,5,6,7,8,9,10,11,12' WHERE FieldName = 'Rcpt_LookupRef'")
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ReceiverLookupReferenceValidator' WHERE FieldName = 'Rcpt_LookupRef'")
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ShipperAccountNumberValidator' WHERE FieldName = 'Shpr_Acct_No'")
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET HasSpecialDataMappingLogic = 1, DataMapperClassName = 'ReceiverLookupReferenceMapper' WHERE FieldName = 'Rcpt_LookupRef'")
                    ' Template columns are tightened after filling.
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN DisplayName varchar(50) NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN RelatedFieldsIDs varchar(1000) NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN PerformValidationLogicBeforeImporting bit NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN ValidatorClassName varchar(250)  NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN HasSpecialDataMappingLogic bit NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN DataMapperClassName varchar(250) NOT NULL")


                    ''' End Service validation upload feature

                    ''begin quotations code
                    main.DB.ExecuteNonQuery("CREATE TABLE QuotesHeader(ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Reference varchar(50) NOT NULL, EntryDateTime datetime NOT NULL, AccountNumber varchar(20) NOT NULL, OriginCountry char(2) NOT NULL, OriginCity varchar(100) NOT NULL, OriginPostCode varchar(30) NOT NULL, OriginState varchar(100) NOT NULL, DestinationCountry char(2) NOT NULL, DestinationCity varchar(100) NOT NULL, DestinationPostCode varchar(30) NOT NULL, DestinationState varchar(100) NOT NULL, ProductGroup char(3) NOT NULL, Comments nvarchar(1000) NOT NULL, Services varchar(255) NOT NULL, CODAmount real NOT NULL, InsuranceAmount real NOT NULL, CODCurrency char(3) NOT NULL, InsuranceCurrency char(3) NOT NULL)")
                    ' QuotesDetail is created after QuotesHeader because of its foreign key.
                    main.DB.ExecuteNonQuery("CREATE TABLE QuotesDetail(ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, QuoteHeaderID int NOT NULL FOREIGN KEY REFERENCES QuotesHeader(ID), ProductType char(3) NOT NULL, Pieces int NOT NULL, WeightUnit char(2) NOT NULL, GrossWeightValue real NOT NULL, VolumetricWeightValue real NOT NULL, ChargeableWeightValue real NOT NULL, RateValue decimal(18, 3) NOT NULL, RateCurrencyCode char(3) NOT NULL, Dimensions nvarchar(2048) NOT NULL)")

                    ' The form of the permission insert depends on the engine.
                    If DBSettings.GetDBConnectionInformation().CurrentEngine = DBProvider.VistaDB Then
                        main.DB.ExecuteNonQuery("INSERT INTO Permissions (ID,Text, Module_ID) VALUES (49,'Able to manage the Quotations feature', 1)")
                    Else
                        main.DB.ExecuteNonQuery("INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to manage the Quotations feature', 1)")
                    End If

                    ' Grants permission 49 to each current user group.
                    main.DB.ExecuteNonQuery("INSERT INTO UserGroupsPermissions (Group_ID ,Permission_ID ,Checked) SELECT " & _
                    "ID, 49, 1 FROM UserGroups ")
                    ''end quotations code

                    'begin sprint 33
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD AllowManualAWBNumberEntry BIT NULL")
                    ' AllowManualAWBNumberEntry starts at 0.
                    main.DB.ExecuteNonQuery("UPDATE Accounts SET AllowManualAWBNumberEntry = 0")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN AllowManualAWBNumberEntry BIT NOT NULL")
                    ' Fourteen columns are listed, since none of the feature columns accepts NULL
                    ' now.
                    main.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ImportType,FieldName,DisplayName,Required,EditorType,Sequence,Category,Prefix,DataType,RelatedFieldsIDs,PerformValidationLogicBeforeImporting,ValidatorClassName,HasSpecialDataMappingLogic,DataMapperClassName) " & _
                                            "VALUES " & _
                                            "(1,'Waybill_No','AWB Number',0,1,0,'Shipment Information','','Text','',0,'',0,'')")
                    'end sprint 33

                    'begin sprint 34
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD IsBlocked BIT NULL")
                    ' IsBlocked is filled with 0 before tightening.
                    main.DB.ExecuteNonQuery("UPDATE Accounts SET IsBlocked = 0")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN IsBlocked BIT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD LastAccountDetailsRefresh DATETIME NULL")
                    ' GETDATE() fills the refresh time.
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET LastAccountDetailsRefresh = GETDATE()")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN LastAccountDetailsRefresh DATETIME NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD AccountRefreshMandatoryStatus BIT NULL")
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET AccountRefreshMandatoryStatus = 1")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN AccountRefreshMandatoryStatus BIT NOT NULL")
                    'end sprint 34

                    'begin sprint 36
                    SchemesDBChanges(main)
                    'end sprint 36

                    'begin sprint 37
                    ExportTemplatesDBChanges(main)
                    ' The helper run that follows matches the 6004 and 6005 branches call for
                    ' call.
                    LocalizationDBChanges(main)
                    'end sprint 37

                    'begin sprint 39
                    AccountRangesFix(main)
                    ImportFieldsDefinitionFix(main)
                    'end sprint 39

                    'begin sprint 40
                    ShieldDBChanges(main)
                    ' ServicesDBChanges is called without main.
                    ServicesDBChanges()
                    ShipperReceiverEmailNotificationsDBChanges(main)
                    CompanyProductTypesDBChanges(main)
                    ChineseAndGeorgianLanguagesDBChanges(main)
                    ServicesImportFieldValidatorDBChanges(main)
                    AutoManifestingAfterPrintingDBChanges(main)
                    'end sprint 40

                    UpdateCommercialInvoicePrompt(main)
                    NewShieldLogic(main)

                    CitiesCorrectionsDbChanges(main)
                    CommercialInvoiceItemsDbChanges(main)
                    ExportFieldsOrderingChanges(main)

                    'begin sprint 44
                    SOSLinkDbChanges(main)
                    'end sprint 44

                    'begin sprint 45
                    GSTDbChanges(main)
                    'end sprint 45

                    'begin sprint 51
                    TurkishLanguageDbChanges(main)
                    ShieldAllShipmentsDbChanges(main)
                    GstRulesForJoAndSaDbChanges(main)
                    'end sprint 51

                    GstRulesForTnDbChanges(main)
                    'begin sprint 52
                    GstRulesForNzDbChanges(main)
                    AutoGenerateCommercialInvoiceForDOMDbChanges(main)
                    DefaultServicesForDomAndExpDbChanges(main)
                    GstRulesForTrDbChanges(main)
                    GstRulesForAllDbChanges(main)
                    GstRulesForIOSSDbChanges(main)
                    GstRulesExportToExcel(main)
                    'end sprint 52
                    GstRulesCODLimits(main)
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version write ends the 6006 list.
                    UpdateMainDBVersion(main)

                ElseIf dbMainSettings.Version >= 6007 AndAlso dbMainSettings.Version <= 6010 Then


                    ''' Begin account ranges code
                    main.DB.ExecuteNonQuery("CREATE TABLE AccountRanges(ID int NOT NULL, ProductGroup char(3) NOT NULL, FromWaybill bigint NOT NULL, ToWaybill bigint NOT NULL, CurrentWaybill bigint NOT NULL, LastUsed datetime NOT NULL, TS datetime NOT NULL, RangeType int NOT NULL, Active bit NOT NULL, AccountID int NOT NULL)")
                    ' Every version from 6007 to 6010 shares this list, and the 6011 branch
                    ' repeats it unchanged. Both begin with the AccountRanges table on the line
                    ' above, skipping the description, print, weight unit, manifest, rcpt_city and
                    ' link steps of the older branches.
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD RangeTypeEXP INT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD RangeTypeDOM INT NULL")
                    ' Both account range type columns start at 0.
                    main.DB.ExecuteNonQuery("UPDATE Accounts SET RangeTypeEXP = 0, RangeTypeDOM = 0")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN RangeTypeEXP INT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN RangeTypeDOM INT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE Waybills ADD RangeType INT NULL")
                    ' All existing waybills are set to RangeType 2.
                    main.DB.ExecuteNonQuery("UPDATE Waybills SET RangeType = 2")
                    main.DB.ExecuteNonQuery("ALTER TABLE Waybills ALTER COLUMN RangeType INT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE Waybills ALTER COLUMN RangeType INT NOT NULL")
                    ''' End account ranges code

                    ''' Begin Multi-locations code
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD PrintingMode INT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD Waybill_ExtraCopies INT NULL")
                    ' Extra copies start at 0.
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET Waybill_ExtraCopies = 0")
                    ' The IF EXISTS test looks across all settings rows, so every row ends up with
                    ' the same mode.
                    main.DB.ExecuteNonQuery("IF EXISTS (SELECT * FROM System_Settings WHERE Waybill_Copies = 1) " & _
                                            " BEGIN UPDATE System_Settings SET PrintingMode = 2 END " & _
                                            "ELSE " & _
                                            " BEGIN UPDATE System_Settings SET PrintingMode = 3, Waybill_Copies = Waybill_Copies - 1 END")
                    ' The column is tightened after filling.
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN PrintingMode INT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN Waybill_ExtraCopies INT NOT NULL")
                    ''' End Multi-locations code

                    ''' Begin Service validation upload feature
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD RelatedFieldsIDs VARCHAR(1000) NULL")
                    ' The five definition feature columns are added nullable before any update
                    ' touches them.
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD PerformValidationLogicBeforeImporting BIT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD ValidatorClassName VARCHAR(250) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD HasSpecialDataMappingLogic BIT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD DataMapperClassName VARCHAR(250) NULL")

                    ''add the new import fields definitions for the receiver lookup reference feature
                    main.DB.ExecuteNonQuery("INSERT INTO dbo.ImportFieldDefinitions (ImportType,FieldName,DisplayName,Required,EditorType,Sequence,Category,Prefix,DataType) " & _
                                            "VALUES " & _
                                            "(1,'Rcpt_LookupRef','Lookup Reference',0,1,0,'Receiver Details','','Text')")
                    ' Related IDs are reset for all rows, and the eleven-ID list for
                    ' Rcpt_LookupRef follows.
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET RelatedFieldsIDs = ''")
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET RelatedFieldsIDs = '2,3,4,5,6,7,8,9,10,11,12' WHERE FieldName = 'Rcpt_LookupRef'")
                    ' Validation is turned off for every row first.
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET PerformValidationLogicBeforeImporting = 0")
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET ValidatorClassName = ''")
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ShipperAccountNumberValidator' WHERE FieldName = 'Shpr_Acct_No'")
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ReceiverLookupReferenceValidator' WHERE FieldName = 'Rcpt_LookupRef'")
                    ' Mapping is reset for every row first.
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET HasSpecialDataMappingLogic = 0, DataMapperClassName = ''")
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET HasSpecialDataMappingLogic = 1, DataMapperClassName = 'ReceiverLookupReferenceMapper' WHERE FieldName = 'Rcpt_LookupRef'")
                    ' The five definition columns are tightened.
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN RelatedFieldsIDs VARCHAR(1000) NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN PerformValidationLogicBeforeImporting BIT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN ValidatorClassName VARCHAR(250) NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN HasSpecialDataMappingLogic BIT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN DataMapperClassName VARCHAR(250) NOT NULL")

                    ' Template columns are added nullable.
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD DisplayName varchar(50) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD RelatedFieldsIDs varchar(1000) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD PerformValidationLogicBeforeImporting bit NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD ValidatorClassName varchar(250)  NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD HasSpecialDataMappingLogic bit NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD DataMapperClassName varchar(250) NULL")

                    ' DisplayName is copied per FieldName from the definitions.
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET TemplatesDetails.DisplayName = " & _
                                            "(SELECT DISTINCT ImportFieldDefinitions.DisplayName FROM ImportFieldDefinitions WHERE ImportFieldDefinitions.FieldName = TemplatesDetails.FieldName)")
                    ' Template feature columns are reset in one statement.
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET RelatedFieldsIDs = '', " & _
                                            " PerformValidationLogicBeforeImporting = 0, ValidatorClassName = '', HasSpecialDataMappingLogic = 0, DataMapperClassName = ''")
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET RelatedFieldsIDs = '2,3,4,5,6,7,8,9,10,11,12' WHERE FieldName = 'Rcpt_LookupRef'")
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ReceiverLookupReferenceValidator' WHERE FieldName = 'Rcpt_LookupRef'")
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ShipperAccountNumberValidator' WHERE FieldName = 'Shpr_Acct_No'")
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET HasSpecialDataMappingLogic = 1, DataMapperClassName = 'ReceiverLookupReferenceMapper' WHERE FieldName = 'Rcpt_LookupRef'")
                    ' Tightening comes after filling.
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN DisplayName varchar(50) NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN RelatedFieldsIDs varchar(1000) NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN PerformValidationLogicBeforeImporting bit NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN ValidatorClassName varchar(250)  NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN HasSpecialDataMappingLogic bit NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN DataMapperClassName varchar(250) NOT NULL")


                    ''' End Service validation upload feature

                    ''begin quotations code
                    main.DB.ExecuteNonQuery("CREATE TABLE QuotesHeader(ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Reference varchar(50) NOT NULL, EntryDateTime datetime NOT NULL, AccountNumber varchar(20) NOT NULL, OriginCountry char(2) NOT NULL, OriginCity varchar(100) NOT NULL, OriginPostCode varchar(30) NOT NULL, OriginState varchar(100) NOT NULL, DestinationCountry char(2) NOT NULL, DestinationCity varchar(100) NOT NULL, DestinationPostCode varchar(30) NOT NULL, DestinationState varchar(100) NOT NULL, ProductGroup char(3) NOT NULL, Comments nvarchar(1000) NOT NULL, Services varchar(255) NOT NULL, CODAmount real NOT NULL, InsuranceAmount real NOT NULL, CODCurrency char(3) NOT NULL, InsuranceCurrency char(3) NOT NULL)")
                    ' The detail table follows the header table because of its foreign key.
                    main.DB.ExecuteNonQuery("CREATE TABLE QuotesDetail(ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, QuoteHeaderID int NOT NULL FOREIGN KEY REFERENCES QuotesHeader(ID), ProductType char(3) NOT NULL, Pieces int NOT NULL, WeightUnit char(2) NOT NULL, GrossWeightValue real NOT NULL, VolumetricWeightValue real NOT NULL, ChargeableWeightValue real NOT NULL, RateValue decimal(18, 3) NOT NULL, RateCurrencyCode char(3) NOT NULL, Dimensions nvarchar(2048) NOT NULL)")

                    ' The engine decides whether the permission ID is written or generated.
                    If DBSettings.GetDBConnectionInformation().CurrentEngine = DBProvider.VistaDB Then
                        main.DB.ExecuteNonQuery("INSERT INTO Permissions (ID,Text, Module_ID) VALUES (49,'Able to manage the Quotations feature', 1)")
                    Else
                        main.DB.ExecuteNonQuery("INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to manage the Quotations feature', 1)")
                    End If

                    ' One grant per current user group for permission 49.
                    main.DB.ExecuteNonQuery("INSERT INTO UserGroupsPermissions (Group_ID ,Permission_ID ,Checked) SELECT " & _
                    "ID, 49, 1 FROM UserGroups ")
                    ''end quotations code

                    'begin sprint 33
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD AllowManualAWBNumberEntry BIT NULL")
                    main.DB.ExecuteNonQuery("UPDATE Accounts SET AllowManualAWBNumberEntry = 0")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN AllowManualAWBNumberEntry BIT NOT NULL")
                    ' The fourteen-column insert of the AWB number definition.
                    main.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ImportType,FieldName,DisplayName,Required,EditorType,Sequence,Category,Prefix,DataType,RelatedFieldsIDs,PerformValidationLogicBeforeImporting,ValidatorClassName,HasSpecialDataMappingLogic,DataMapperClassName) " & _
                                            "VALUES " & _
                                            "(1,'Waybill_No','AWB Number',0,1,0,'Shipment Information','','Text','',0,'',0,'')")
                    'end sprint 33

                    'begin sprint 34
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD IsBlocked BIT NULL")
                    main.DB.ExecuteNonQuery("UPDATE Accounts SET IsBlocked = 0")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN IsBlocked BIT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD LastAccountDetailsRefresh DATETIME NULL")
                    ' GETDATE() sets the refresh time.
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET LastAccountDetailsRefresh = GETDATE()")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN LastAccountDetailsRefresh DATETIME NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD AccountRefreshMandatoryStatus BIT NULL")
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET AccountRefreshMandatoryStatus = 1")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN AccountRefreshMandatoryStatus BIT NOT NULL")
                    'end sprint 34

                    'begin sprint 36
                    SchemesDBChanges(main)
                    'end sprint 36

                    'begin sprint 37
                    ExportTemplatesDBChanges(main)
                    ' The helper run is identical to the 6004 to 6006 branches.
                    LocalizationDBChanges(main)
                    'end sprint 37

                    'begin sprint 39
                    AccountRangesFix(main)
                    ImportFieldsDefinitionFix(main)
                    'end sprint 39

                    'begin sprint 40
                    ShieldDBChanges(main)
                    ServicesDBChanges()
                    ShipperReceiverEmailNotificationsDBChanges(main)
                    CompanyProductTypesDBChanges(main)
                    ChineseAndGeorgianLanguagesDBChanges(main)
                    ServicesImportFieldValidatorDBChanges(main)
                    AutoManifestingAfterPrintingDBChanges(main)
                    'end sprint 40

                    UpdateCommercialInvoicePrompt(main)
                    NewShieldLogic(main)

                    CitiesCorrectionsDbChanges(main)
                    CommercialInvoiceItemsDbChanges(main)
                    ExportFieldsOrderingChanges(main)

                    'begin sprint 44
                    SOSLinkDbChanges(main)
                    'end sprint 44

                    'begin sprint 45
                    GSTDbChanges(main)
                    'end sprint 45

                    'begin sprint 51
                    TurkishLanguageDbChanges(main)
                    ShieldAllShipmentsDbChanges(main)
                    GstRulesForJoAndSaDbChanges(main)
                    'end sprint 51

                    GstRulesForTnDbChanges(main)
                    'begin sprint 52
                    GstRulesForNzDbChanges(main)
                    AutoGenerateCommercialInvoiceForDOMDbChanges(main)
                    DefaultServicesForDomAndExpDbChanges(main)
                    GstRulesForTrDbChanges(main)
                    GstRulesForAllDbChanges(main)
                    GstRulesForIOSSDbChanges(main)
                    GstRulesExportToExcel(main)
                    'end sprint 52
                    GstRulesCODLimits(main)
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written last.
                    UpdateMainDBVersion(main)

                ElseIf dbMainSettings.Version = 6011 Then

                    ''' Begin account ranges code
                    main.DB.ExecuteNonQuery("CREATE TABLE AccountRanges(ID int NOT NULL, ProductGroup char(3) NOT NULL, FromWaybill bigint NOT NULL, ToWaybill bigint NOT NULL, CurrentWaybill bigint NOT NULL, LastUsed datetime NOT NULL, TS datetime NOT NULL, RangeType int NOT NULL, Active bit NOT NULL, AccountID int NOT NULL)")
                    ' 6011 gets the same list as 6007 to 6010, starting with the AccountRanges
                    ' table created on the line above.
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD RangeTypeEXP INT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD RangeTypeDOM INT NULL")
                    ' Both range type columns are filled with 0 before tightening.
                    main.DB.ExecuteNonQuery("UPDATE Accounts SET RangeTypeEXP = 0, RangeTypeDOM = 0")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN RangeTypeEXP INT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN RangeTypeDOM INT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE Waybills ADD RangeType INT NULL")
                    ' Existing waybills get RangeType 2.
                    main.DB.ExecuteNonQuery("UPDATE Waybills SET RangeType = 2")
                    main.DB.ExecuteNonQuery("ALTER TABLE Waybills ALTER COLUMN RangeType INT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE Waybills ALTER COLUMN RangeType INT NOT NULL")
                    ''' End account ranges code

                    ''' Begin Multi-locations code
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD PrintingMode INT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD Waybill_ExtraCopies INT NULL")
                    ' Extra copies start at 0, and the next batch sets PrintingMode.
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET Waybill_ExtraCopies = 0")
                    ' Mode 2 for all rows if any row has exactly one copy; otherwise mode 3 and
                    ' one copy fewer for all rows.
                    main.DB.ExecuteNonQuery("IF EXISTS (SELECT * FROM System_Settings WHERE Waybill_Copies = 1) " & _
                                            " BEGIN UPDATE System_Settings SET PrintingMode = 2 END " & _
                                            "ELSE " & _
                                            " BEGIN UPDATE System_Settings SET PrintingMode = 3, Waybill_Copies = Waybill_Copies - 1 END")
                    ' Tightening follows the batch.
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN PrintingMode INT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN Waybill_ExtraCopies INT NOT NULL")
                    ''' End Multi-locations code

                    ''' Begin Service validation upload feature
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD RelatedFieldsIDs VARCHAR(1000) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD PerformValidationLogicBeforeImporting BIT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD ValidatorClassName VARCHAR(250) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD HasSpecialDataMappingLogic BIT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ADD DataMapperClassName VARCHAR(250) NULL")

                    ''add the new import fields definitions for the receiver lookup reference feature
                    main.DB.ExecuteNonQuery("INSERT INTO dbo.ImportFieldDefinitions (ImportType,FieldName,DisplayName,Required,EditorType,Sequence,Category,Prefix,DataType) " & _
                                            "VALUES " & _
                                            "(1,'Rcpt_LookupRef','Lookup Reference',0,1,0,'Receiver Details','','Text')")
                    ' The blanket reset precedes the targeted list.
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET RelatedFieldsIDs = ''")
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET RelatedFieldsIDs = '2,3,4,5,6,7,8,9,10,11,12' WHERE FieldName = 'Rcpt_LookupRef'")
                    ' Validation is switched off everywhere before the two named fields.
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET PerformValidationLogicBeforeImporting = 0")
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET ValidatorClassName = ''")
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ShipperAccountNumberValidator' WHERE FieldName = 'Shpr_Acct_No'")
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ReceiverLookupReferenceValidator' WHERE FieldName = 'Rcpt_LookupRef'")
                    ' The mapper reset precedes the Rcpt_LookupRef mapper.
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET HasSpecialDataMappingLogic = 0, DataMapperClassName = ''")
                    main.DB.ExecuteNonQuery("UPDATE ImportFieldDefinitions SET HasSpecialDataMappingLogic = 1, DataMapperClassName = 'ReceiverLookupReferenceMapper' WHERE FieldName = 'Rcpt_LookupRef'")
                    ' The five columns are tightened after every fill.
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN RelatedFieldsIDs VARCHAR(1000) NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN PerformValidationLogicBeforeImporting BIT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN ValidatorClassName VARCHAR(250) NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN HasSpecialDataMappingLogic BIT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE ImportFieldDefinitions ALTER COLUMN DataMapperClassName VARCHAR(250) NOT NULL")

                    ' Template columns are added nullable.
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD DisplayName varchar(50) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD RelatedFieldsIDs varchar(1000) NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD PerformValidationLogicBeforeImporting bit NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD ValidatorClassName varchar(250)  NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD HasSpecialDataMappingLogic bit NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ADD DataMapperClassName varchar(250) NULL")

                    ' Template DisplayName is copied from the definition with the same FieldName.
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET TemplatesDetails.DisplayName = " & _
                                            "(SELECT DISTINCT ImportFieldDefinitions.DisplayName FROM ImportFieldDefinitions WHERE ImportFieldDefinitions.FieldName = TemplatesDetails.FieldName)")
                    ' Blanket template reset.
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET RelatedFieldsIDs = '', " & _
                                            " PerformValidationLogicBeforeImporting = 0, ValidatorClassName = '', HasSpecialDataMappingLogic = 0, DataMapperClassName = ''")
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET RelatedFieldsIDs = '2,3,4,5,6,7,8,9,10,11,12' WHERE FieldName = 'Rcpt_LookupRef'")
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ReceiverLookupReferenceValidator' WHERE FieldName = 'Rcpt_LookupRef'")
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ShipperAccountNumberValidator' WHERE FieldName = 'Shpr_Acct_No'")
                    main.DB.ExecuteNonQuery("UPDATE TemplatesDetails SET HasSpecialDataMappingLogic = 1, DataMapperClassName = 'ReceiverLookupReferenceMapper' WHERE FieldName = 'Rcpt_LookupRef'")
                    ' Template columns are tightened.
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN DisplayName varchar(50) NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN RelatedFieldsIDs varchar(1000) NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN PerformValidationLogicBeforeImporting bit NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN ValidatorClassName varchar(250)  NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN HasSpecialDataMappingLogic bit NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE TemplatesDetails ALTER COLUMN DataMapperClassName varchar(250) NOT NULL")


                    ''' End Service validation upload feature

                    ''begin quotations code
                    main.DB.ExecuteNonQuery("CREATE TABLE QuotesHeader(ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Reference varchar(50) NOT NULL, EntryDateTime datetime NOT NULL, AccountNumber varchar(20) NOT NULL, OriginCountry char(2) NOT NULL, OriginCity varchar(100) NOT NULL, OriginPostCode varchar(30) NOT NULL, OriginState varchar(100) NOT NULL, DestinationCountry char(2) NOT NULL, DestinationCity varchar(100) NOT NULL, DestinationPostCode varchar(30) NOT NULL, DestinationState varchar(100) NOT NULL, ProductGroup char(3) NOT NULL, Comments nvarchar(1000) NOT NULL, Services varchar(255) NOT NULL, CODAmount real NOT NULL, InsuranceAmount real NOT NULL, CODCurrency char(3) NOT NULL, InsuranceCurrency char(3) NOT NULL)")
                    ' The header table precedes the detail table because of the foreign key.
                    main.DB.ExecuteNonQuery("CREATE TABLE QuotesDetail(ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, QuoteHeaderID int NOT NULL FOREIGN KEY REFERENCES QuotesHeader(ID), ProductType char(3) NOT NULL, Pieces int NOT NULL, WeightUnit char(2) NOT NULL, GrossWeightValue real NOT NULL, VolumetricWeightValue real NOT NULL, ChargeableWeightValue real NOT NULL, RateValue decimal(18, 3) NOT NULL, RateCurrencyCode char(3) NOT NULL, Dimensions nvarchar(2048) NOT NULL)")

                    ' The permission insert is chosen by engine.
                    If DBSettings.GetDBConnectionInformation().CurrentEngine = DBProvider.VistaDB Then
                        main.DB.ExecuteNonQuery("INSERT INTO Permissions (ID,Text, Module_ID) VALUES (49,'Able to manage the Quotations feature', 1)")
                    Else
                        main.DB.ExecuteNonQuery("INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to manage the Quotations feature', 1)")
                    End If

                    ' Grants permission 49 per current user group.
                    main.DB.ExecuteNonQuery("INSERT INTO UserGroupsPermissions (Group_ID ,Permission_ID ,Checked) SELECT " & _
                    "ID, 49, 1 FROM UserGroups ")
                    ''end quotations code

                    'begin sprint 33
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD AllowManualAWBNumberEntry BIT NULL")
                    ' Manual AWB entry starts at 0.
                    main.DB.ExecuteNonQuery("UPDATE Accounts SET AllowManualAWBNumberEntry = 0")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN AllowManualAWBNumberEntry BIT NOT NULL")
                    ' All fourteen columns are supplied.
                    main.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ImportType,FieldName,DisplayName,Required,EditorType,Sequence,Category,Prefix,DataType,RelatedFieldsIDs,PerformValidationLogicBeforeImporting,ValidatorClassName,HasSpecialDataMappingLogic,DataMapperClassName) " & _
                                            "VALUES " & _
                                            "(1,'Waybill_No','AWB Number',0,1,0,'Shipment Information','','Text','',0,'',0,'')")
                    'end sprint 33

                    'begin sprint 34
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD IsBlocked BIT NULL")
                    ' IsBlocked starts at 0.
                    main.DB.ExecuteNonQuery("UPDATE Accounts SET IsBlocked = 0")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN IsBlocked BIT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD LastAccountDetailsRefresh DATETIME NULL")
                    ' The refresh time comes from GETDATE().
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET LastAccountDetailsRefresh = GETDATE()")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN LastAccountDetailsRefresh DATETIME NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD AccountRefreshMandatoryStatus BIT NULL")
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET AccountRefreshMandatoryStatus = 1")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN AccountRefreshMandatoryStatus BIT NOT NULL")
                    'end sprint 34

                    'begin sprint 36
                    SchemesDBChanges(main)
                    'end sprint 36

                    'begin sprint 37
                    ExportTemplatesDBChanges(main)
                    ' The helper run matches the 6007 to 6010 branch.
                    LocalizationDBChanges(main)
                    'end sprint 37

                    'begin sprint 39
                    AccountRangesFix(main)
                    ImportFieldsDefinitionFix(main)
                    'end sprint 39

                    'begin sprint 40
                    ShieldDBChanges(main)
                    ServicesDBChanges()
                    ShipperReceiverEmailNotificationsDBChanges(main)
                    CompanyProductTypesDBChanges(main)
                    ChineseAndGeorgianLanguagesDBChanges(main)
                    ServicesImportFieldValidatorDBChanges(main)
                    AutoManifestingAfterPrintingDBChanges(main)
                    'end sprint 40

                    UpdateCommercialInvoicePrompt(main)
                    NewShieldLogic(main)

                    CitiesCorrectionsDbChanges(main)
                    CommercialInvoiceItemsDbChanges(main)
                    ExportFieldsOrderingChanges(main)

                    'begin sprint 44
                    SOSLinkDbChanges(main)
                    'end sprint 44

                    'begin sprint 45
                    GSTDbChanges(main)
                    'end sprint 45

                    'begin sprint 51
                    TurkishLanguageDbChanges(main)
                    ShieldAllShipmentsDbChanges(main)
                    GstRulesForJoAndSaDbChanges(main)
                    'end sprint 51

                    GstRulesForTnDbChanges(main)
                    'begin sprint 52
                    GstRulesForNzDbChanges(main)
                    AutoGenerateCommercialInvoiceForDOMDbChanges(main)
                    DefaultServicesForDomAndExpDbChanges(main)
                    GstRulesForTrDbChanges(main)
                    GstRulesForAllDbChanges(main)
                    GstRulesForIOSSDbChanges(main)
                    GstRulesExportToExcel(main)
                    'end sprint 52
                    GstRulesCODLimits(main)
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written last.
                    UpdateMainDBVersion(main)

                ElseIf dbMainSettings.Version = 6012 Then

                    ''begin quotations code
                    main.DB.ExecuteNonQuery("CREATE TABLE QuotesHeader(ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Reference varchar(50) NOT NULL, EntryDateTime datetime NOT NULL, AccountNumber varchar(20) NOT NULL, OriginCountry char(2) NOT NULL, OriginCity varchar(100) NOT NULL, OriginPostCode varchar(30) NOT NULL, OriginState varchar(100) NOT NULL, DestinationCountry char(2) NOT NULL, DestinationCity varchar(100) NOT NULL, DestinationPostCode varchar(30) NOT NULL, DestinationState varchar(100) NOT NULL, ProductGroup char(3) NOT NULL, Comments nvarchar(1000) NOT NULL, Services varchar(255) NOT NULL, CODAmount real NOT NULL, InsuranceAmount real NOT NULL, CODCurrency char(3) NOT NULL, InsuranceCurrency char(3) NOT NULL)")
                    ' A database at 6012 already has account ranges, multi-location printing and
                    ' the import feature columns, so it starts with the quotation tables.
                    ' QuotesDetail follows QuotesHeader because of its foreign key.
                    main.DB.ExecuteNonQuery("CREATE TABLE QuotesDetail(ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, QuoteHeaderID int NOT NULL FOREIGN KEY REFERENCES QuotesHeader(ID), ProductType char(3) NOT NULL, Pieces int NOT NULL, WeightUnit char(2) NOT NULL, GrossWeightValue real NOT NULL, VolumetricWeightValue real NOT NULL, ChargeableWeightValue real NOT NULL, RateValue decimal(18, 3) NOT NULL, RateCurrencyCode char(3) NOT NULL, Dimensions nvarchar(2048) NOT NULL)")

                    ' On VistaDB the permission ID is written as 49; elsewhere it is generated.
                    If DBSettings.GetDBConnectionInformation().CurrentEngine = DBProvider.VistaDB Then
                        main.DB.ExecuteNonQuery("INSERT INTO Permissions (ID,Text, Module_ID) VALUES (49,'Able to manage the Quotations feature', 1)")
                    Else
                        main.DB.ExecuteNonQuery("INSERT INTO Permissions (Text, Module_ID) VALUES ('Able to manage the Quotations feature', 1)")
                    End If

                    ' One checked grant of permission 49 per user group existing at this moment.
                    main.DB.ExecuteNonQuery("INSERT INTO UserGroupsPermissions (Group_ID ,Permission_ID ,Checked) SELECT " & _
                    "ID, 49, 1 FROM UserGroups ")
                    ''end quotations code

                    'begin sprint 33
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD AllowManualAWBNumberEntry BIT NULL")
                    main.DB.ExecuteNonQuery("UPDATE Accounts SET AllowManualAWBNumberEntry = 0")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN AllowManualAWBNumberEntry BIT NOT NULL")
                    ' The fourteen-column insert relies on the feature columns added at earlier
                    ' versions being present and NOT NULL.
                    main.DB.ExecuteNonQuery("INSERT INTO ImportFieldDefinitions (ImportType,FieldName,DisplayName,Required,EditorType,Sequence,Category,Prefix,DataType,RelatedFieldsIDs,PerformValidationLogicBeforeImporting,ValidatorClassName,HasSpecialDataMappingLogic,DataMapperClassName) " & _
                                            "VALUES " & _
                                            "(1,'Waybill_No','AWB Number',0,1,0,'Shipment Information','','Text','',0,'',0,'')")
                    'end sprint 33

                    'begin sprint 34
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD IsBlocked BIT NULL")
                    ' The account flag is filled before tightening.
                    main.DB.ExecuteNonQuery("UPDATE Accounts SET IsBlocked = 0")
                    main.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN IsBlocked BIT NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD LastAccountDetailsRefresh DATETIME NULL")
                    ' The refresh time comes from GETDATE().
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET LastAccountDetailsRefresh = GETDATE()")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN LastAccountDetailsRefresh DATETIME NOT NULL")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD AccountRefreshMandatoryStatus BIT NULL")
                    main.DB.ExecuteNonQuery("UPDATE System_Settings SET AccountRefreshMandatoryStatus = 1")
                    main.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN AccountRefreshMandatoryStatus BIT NOT NULL")
                    'end sprint 34

                    'begin sprint 36
                    SchemesDBChanges(main)
                    'end sprint 36

                    'begin sprint 37
                    ExportTemplatesDBChanges(main)
                    ' From ExportTemplatesDBChanges on, this is the same helper run as the older
                    ' branches.
                    LocalizationDBChanges(main)
                    'end sprint 37

                    'begin sprint 39
                    AccountRangesFix(main)
                    ImportFieldsDefinitionFix(main)
                    'end sprint 39

                    'begin sprint 40
                    ShieldDBChanges(main)
                    ServicesDBChanges()
                    ShipperReceiverEmailNotificationsDBChanges(main)
                    CompanyProductTypesDBChanges(main)
                    ChineseAndGeorgianLanguagesDBChanges(main)
                    ServicesImportFieldValidatorDBChanges(main)
                    AutoManifestingAfterPrintingDBChanges(main)
                    'end sprint 40

                    UpdateCommercialInvoicePrompt(main)
                    NewShieldLogic(main)

                    CitiesCorrectionsDbChanges(main)
                    CommercialInvoiceItemsDbChanges(main)
                    ExportFieldsOrderingChanges(main)

                    'begin sprint 44
                    SOSLinkDbChanges(main)
                    'end sprint 44

                    'begin sprint 45
                    GSTDbChanges(main)
                    'end sprint 45

                    'begin sprint 51
                    TurkishLanguageDbChanges(main)
                    ShieldAllShipmentsDbChanges(main)
                    GstRulesForJoAndSaDbChanges(main)
                    'end sprint 51

                    GstRulesForTnDbChanges(main)
                    'begin sprint 52
                    GstRulesForNzDbChanges(main)
                    AutoGenerateCommercialInvoiceForDOMDbChanges(main)
                    DefaultServicesForDomAndExpDbChanges(main)
                    GstRulesForTrDbChanges(main)
                    GstRulesForAllDbChanges(main)
                    ' IOSS runs before export here, as in the 6004 to 6011 branches.
                    GstRulesForIOSSDbChanges(main)
                    GstRulesExportToExcel(main)
                    'end sprint 52
                    GstRulesCODLimits(main)
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written after every helper.
                    UpdateMainDBVersion(main)

                ElseIf dbMainSettings.Version = 6013 Then

                    'begin sprint 37
                    ExportTemplatesDBChanges(main)
                    ' 6013 starts at ExportTemplatesDBChanges, skipping the quotation, account
                    ' flag and schemes steps, and runs LocalizationDBChanges right after it.
                    LocalizationDBChanges(main)
                    'end sprint 37

                    'begin sprint 39
                    AccountRangesFix(main)
                    ImportFieldsDefinitionFix(main)
                    'end sprint 39

                    'begin sprint 40
                    ShieldDBChanges(main)
                    ServicesDBChanges()
                    ShipperReceiverEmailNotificationsDBChanges(main)
                    CompanyProductTypesDBChanges(main)
                    ChineseAndGeorgianLanguagesDBChanges(main)
                    ServicesImportFieldValidatorDBChanges(main)
                    AutoManifestingAfterPrintingDBChanges(main)
                    'end sprint 40

                    UpdateCommercialInvoicePrompt(main)
                    NewShieldLogic(main)

                    CitiesCorrectionsDbChanges(main)
                    CommercialInvoiceItemsDbChanges(main)
                    ExportFieldsOrderingChanges(main)

                    'begin sprint 44
                    SOSLinkDbChanges(main)
                    'end sprint 44

                    'begin sprint 45
                    GSTDbChanges(main)
                    'end sprint 45

                    'begin sprint 51
                    TurkishLanguageDbChanges(main)
                    ShieldAllShipmentsDbChanges(main)
                    GstRulesForJoAndSaDbChanges(main)
                    'end sprint 51

                    GstRulesForTnDbChanges(main)
                    'begin sprint 52
                    GstRulesForNzDbChanges(main)
                    AutoGenerateCommercialInvoiceForDOMDbChanges(main)
                    DefaultServicesForDomAndExpDbChanges(main)
                    GstRulesForTrDbChanges(main)
                    GstRulesForAllDbChanges(main)
                    ' In this branch GstRulesExportToExcel is the last call of its group, and the
                    ' IOSS step is placed further down.
                    GstRulesExportToExcel(main)
                    'end sprint 52
                    GstRulesCODLimits(main)
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    ' GstRulesForIOSSDbChanges runs here, after GstRulesCODLimits,
                    ' GstRulesCollectionInvalidCities and GstRulesShprRefNo2, rather than beside
                    ' the export step as in other branches.
                    GstRulesForIOSSDbChanges(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written last.
                    UpdateMainDBVersion(main)

                ElseIf dbMainSettings.Version = 6014 Then

                    'begin sprint 37
                    LocalizationDBChanges(main)
                    'end sprint 37

                    'begin sprint 39
                    AccountRangesFix(main)
                    ' 6014 starts one step later than 6013, at LocalizationDBChanges just above,
                    ' followed by the account ranges and import definition fixes.
                    ImportFieldsDefinitionFix(main)
                    'end sprint 39

                    'begin sprint 40
                    ShieldDBChanges(main)
                    ServicesDBChanges()
                    ShipperReceiverEmailNotificationsDBChanges(main)
                    CompanyProductTypesDBChanges(main)
                    ChineseAndGeorgianLanguagesDBChanges(main)
                    ServicesImportFieldValidatorDBChanges(main)
                    AutoManifestingAfterPrintingDBChanges(main)
                    'end sprint 40

                    UpdateCommercialInvoicePrompt(main)
                    NewShieldLogic(main)

                    CitiesCorrectionsDbChanges(main)
                    CommercialInvoiceItemsDbChanges(main)
                    ExportFieldsOrderingChanges(main)

                    'begin sprint 44
                    SOSLinkDbChanges(main)
                    'end sprint 44

                    'begin sprint 45
                    GSTDbChanges(main)
                    'end sprint 45

                    'begin sprint 51
                    TurkishLanguageDbChanges(main)
                    ShieldAllShipmentsDbChanges(main)
                    GstRulesForJoAndSaDbChanges(main)
                    'end sprint 51

                    GstRulesForTnDbChanges(main)
                    'begin sprint 52
                    GstRulesForNzDbChanges(main)
                    AutoGenerateCommercialInvoiceForDOMDbChanges(main)
                    DefaultServicesForDomAndExpDbChanges(main)
                    GstRulesForTrDbChanges(main)
                    GstRulesForAllDbChanges(main)
                    ' IOSS runs before export in this branch.
                    GstRulesForIOSSDbChanges(main)
                    GstRulesExportToExcel(main)
                    'end sprint 52
                    GstRulesCODLimits(main)
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written last.
                    UpdateMainDBVersion(main)

                ElseIf dbMainSettings.Version = 6015 Then

                    'begin sprint 39
                    AccountRangesFix(main)
                    ' 6015 begins with AccountRangesFix, the call just above, and this fix.
                    ImportFieldsDefinitionFix(main)
                    'end sprint 39

                    'begin sprint 40
                    ShieldDBChanges(main)
                    ServicesDBChanges()
                    ShipperReceiverEmailNotificationsDBChanges(main)
                    CompanyProductTypesDBChanges(main)
                    ChineseAndGeorgianLanguagesDBChanges(main)
                    ServicesImportFieldValidatorDBChanges(main)
                    AutoManifestingAfterPrintingDBChanges(main)
                    'end sprint 40

                    UpdateCommercialInvoicePrompt(main)
                    NewShieldLogic(main)

                    CitiesCorrectionsDbChanges(main)
                    CommercialInvoiceItemsDbChanges(main)
                    ExportFieldsOrderingChanges(main)

                    'begin sprint 44
                    SOSLinkDbChanges(main)
                    'end sprint 44

                    'begin sprint 45
                    GSTDbChanges(main)
                    'end sprint 45

                    'begin sprint 51
                    TurkishLanguageDbChanges(main)
                    ShieldAllShipmentsDbChanges(main)
                    GstRulesForJoAndSaDbChanges(main)
                    'end sprint 51

                    GstRulesForTnDbChanges(main)
                    'begin sprint 52
                    GstRulesForNzDbChanges(main)
                    AutoGenerateCommercialInvoiceForDOMDbChanges(main)
                    DefaultServicesForDomAndExpDbChanges(main)
                    GstRulesForTrDbChanges(main)
                    GstRulesForAllDbChanges(main)
                    ' Export to Excel precedes IOSS in this branch.
                    GstRulesExportToExcel(main)
                    GstRulesForIOSSDbChanges(main)
                    'end sprint 52
                    GstRulesCODLimits(main)
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written last.
                    UpdateMainDBVersion(main)

                ElseIf dbMainSettings.Version = 6016 Then

                    'begin sprint 40
                    ShieldDBChanges(main)
                    ' 6016 begins at ShieldDBChanges just above, and ServicesDBChanges, called
                    ' without main, comes next.
                    ServicesDBChanges()
                    ShipperReceiverEmailNotificationsDBChanges(main)
                    CompanyProductTypesDBChanges(main)
                    ChineseAndGeorgianLanguagesDBChanges(main)
                    ServicesImportFieldValidatorDBChanges(main)
                    AutoManifestingAfterPrintingDBChanges(main)
                    'end sprint 40

                    UpdateCommercialInvoicePrompt(main)
                    NewShieldLogic(main)

                    CitiesCorrectionsDbChanges(main)
                    CommercialInvoiceItemsDbChanges(main)
                    ExportFieldsOrderingChanges(main)

                    'begin sprint 44
                    SOSLinkDbChanges(main)
                    'end sprint 44

                    'begin sprint 45
                    GSTDbChanges(main)
                    'end sprint 45

                    'begin sprint 51
                    TurkishLanguageDbChanges(main)
                    ShieldAllShipmentsDbChanges(main)
                    GstRulesForJoAndSaDbChanges(main)
                    'end sprint 51

                    GstRulesForTnDbChanges(main)
                    'begin sprint 52
                    GstRulesForNzDbChanges(main)
                    AutoGenerateCommercialInvoiceForDOMDbChanges(main)
                    DefaultServicesForDomAndExpDbChanges(main)
                    GstRulesForTrDbChanges(main)
                    GstRulesForAllDbChanges(main)
                    ' IOSS runs before export here.
                    GstRulesForIOSSDbChanges(main)
                    GstRulesExportToExcel(main)
                    'end sprint 52
                    GstRulesCODLimits(main)
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written last.
                    UpdateMainDBVersion(main)


                ElseIf dbMainSettings.Version = 6017 Then

                    'begin sprint 40
                    ShipperReceiverEmailNotificationsDBChanges(main)
                    ' 6017 skips ShieldDBChanges and ServicesDBChanges and starts with
                    ' ShipperReceiverEmailNotificationsDBChanges on the line above.
                    CompanyProductTypesDBChanges(main)
                    ChineseAndGeorgianLanguagesDBChanges(main)
                    ServicesImportFieldValidatorDBChanges(main)
                    AutoManifestingAfterPrintingDBChanges(main)
                    'end sprint 40

                    UpdateCommercialInvoicePrompt(main)
                    NewShieldLogic(main)

                    CitiesCorrectionsDbChanges(main)
                    CommercialInvoiceItemsDbChanges(main)
                    ExportFieldsOrderingChanges(main)

                    'begin sprint 44
                    SOSLinkDbChanges(main)
                    'end sprint 44

                    'begin sprint 45
                    GSTDbChanges(main)
                    'end sprint 45

                    'begin sprint 51
                    TurkishLanguageDbChanges(main)
                    ShieldAllShipmentsDbChanges(main)
                    GstRulesForJoAndSaDbChanges(main)
                    'end sprint 51

                    GstRulesForTnDbChanges(main)
                    'begin sprint 52
                    GstRulesForNzDbChanges(main)
                    AutoGenerateCommercialInvoiceForDOMDbChanges(main)
                    DefaultServicesForDomAndExpDbChanges(main)
                    GstRulesForTrDbChanges(main)
                    GstRulesForAllDbChanges(main)
                    ' Export runs before IOSS in this branch.
                    GstRulesExportToExcel(main)
                    GstRulesForIOSSDbChanges(main)
                    'end sprint 52
                    GstRulesCODLimits(main)
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written last.
                    UpdateMainDBVersion(main)

                ElseIf dbMainSettings.Version = 6018 Then

                    'begin sprint 40
                    CompanyProductTypesDBChanges(main)
                    ' 6018 starts with CompanyProductTypesDBChanges just above.
                    ChineseAndGeorgianLanguagesDBChanges(main)
                    ServicesImportFieldValidatorDBChanges(main)
                    AutoManifestingAfterPrintingDBChanges(main)
                    'end sprint 40

                    UpdateCommercialInvoicePrompt(main)
                    NewShieldLogic(main)

                    CitiesCorrectionsDbChanges(main)
                    CommercialInvoiceItemsDbChanges(main)
                    ExportFieldsOrderingChanges(main)

                    'begin sprint 44
                    SOSLinkDbChanges(main)
                    'end sprint 44

                    'begin sprint 45
                    GSTDbChanges(main)
                    'end sprint 45

                    'begin sprint 51
                    TurkishLanguageDbChanges(main)
                    ShieldAllShipmentsDbChanges(main)
                    GstRulesForJoAndSaDbChanges(main)
                    'end sprint 51

                    GstRulesForTnDbChanges(main)
                    'begin sprint 52
                    GstRulesForNzDbChanges(main)
                    AutoGenerateCommercialInvoiceForDOMDbChanges(main)
                    DefaultServicesForDomAndExpDbChanges(main)
                    GstRulesForTrDbChanges(main)
                    GstRulesForAllDbChanges(main)
                    GstRulesExportToExcel(main)
                    GstRulesForIOSSDbChanges(main)
                    'end sprint 52
                    GstRulesCODLimits(main)
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written last.
                    UpdateMainDBVersion(main)

                ElseIf dbMainSettings.Version = 6019 Then

                    'begin sprint 40
                    ChineseAndGeorgianLanguagesDBChanges(main)
                    ' 6019 starts with ChineseAndGeorgianLanguagesDBChanges just above.
                    ServicesImportFieldValidatorDBChanges(main)
                    AutoManifestingAfterPrintingDBChanges(main)
                    'end sprint 40

                    UpdateCommercialInvoicePrompt(main)
                    NewShieldLogic(main)

                    CitiesCorrectionsDbChanges(main)
                    CommercialInvoiceItemsDbChanges(main)
                    ExportFieldsOrderingChanges(main)

                    'begin sprint 44
                    SOSLinkDbChanges(main)
                    'end sprint 44

                    'begin sprint 45
                    GSTDbChanges(main)
                    'end sprint 45

                    'begin sprint 51
                    TurkishLanguageDbChanges(main)
                    ShieldAllShipmentsDbChanges(main)
                    GstRulesForJoAndSaDbChanges(main)
                    'end sprint 51

                    GstRulesForTnDbChanges(main)
                    'begin sprint 52
                    GstRulesForNzDbChanges(main)
                    AutoGenerateCommercialInvoiceForDOMDbChanges(main)
                    DefaultServicesForDomAndExpDbChanges(main)
                    GstRulesForTrDbChanges(main)
                    GstRulesForAllDbChanges(main)
                    GstRulesExportToExcel(main)
                    GstRulesForIOSSDbChanges(main)
                    'end sprint 52
                    GstRulesCODLimits(main)
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written last.
                    UpdateMainDBVersion(main)

                ElseIf dbMainSettings.Version = 6020 Then

                    ' 6020 skips ServicesImportFieldValidatorDBChanges and
                    ' AutoManifestingAfterPrintingDBChanges and opens with
                    ' UpdateCommercialInvoicePrompt and NewShieldLogic.
                    UpdateCommercialInvoicePrompt(main)
                    NewShieldLogic(main)

                    CitiesCorrectionsDbChanges(main)
                    CommercialInvoiceItemsDbChanges(main)
                    ExportFieldsOrderingChanges(main)

                    'begin sprint 44
                    SOSLinkDbChanges(main)
                    'end sprint 44

                    'begin sprint 45
                    GSTDbChanges(main)
                    'end sprint 45

                    'begin sprint 51
                    TurkishLanguageDbChanges(main)
                    ShieldAllShipmentsDbChanges(main)
                    GstRulesForJoAndSaDbChanges(main)
                    'end sprint 51

                    GstRulesForTnDbChanges(main)
                    'begin sprint 52
                    GstRulesForNzDbChanges(main)
                    AutoGenerateCommercialInvoiceForDOMDbChanges(main)
                    DefaultServicesForDomAndExpDbChanges(main)
                    GstRulesForTrDbChanges(main)
                    GstRulesForAllDbChanges(main)
                    GstRulesExportToExcel(main)
                    GstRulesForIOSSDbChanges(main)
                    'end sprint 52
                    GstRulesCODLimits(main)
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written last.
                    UpdateMainDBVersion(main)

                ElseIf dbMainSettings.Version = 6021 Then

                    ' 6021 starts with the cities corrections, commercial invoice items and export
                    ' field ordering steps.
                    CitiesCorrectionsDbChanges(main)
                    CommercialInvoiceItemsDbChanges(main)
                    ExportFieldsOrderingChanges(main)

                    'begin sprint 44
                    SOSLinkDbChanges(main)
                    'end sprint 44

                    'begin sprint 45
                    GSTDbChanges(main)
                    'end sprint 45

                    'begin sprint 51
                    TurkishLanguageDbChanges(main)
                    ShieldAllShipmentsDbChanges(main)
                    GstRulesForJoAndSaDbChanges(main)
                    'end sprint 51

                    GstRulesForTnDbChanges(main)
                    'begin sprint 52
                    GstRulesForNzDbChanges(main)
                    AutoGenerateCommercialInvoiceForDOMDbChanges(main)
                    DefaultServicesForDomAndExpDbChanges(main)
                    GstRulesForTrDbChanges(main)
                    GstRulesForAllDbChanges(main)
                    GstRulesExportToExcel(main)
                    GstRulesForIOSSDbChanges(main)
                    'end sprint 52
                    GstRulesCODLimits(main)
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written last.
                    UpdateMainDBVersion(main)

                ElseIf dbMainSettings.Version = 6022 Then

                    'begin sprint 44
                    SOSLinkDbChanges(main)
                    'end sprint 44

                    'begin sprint 45
                    GSTDbChanges(main)
                    'end sprint 45

                    'begin sprint 51
                    TurkishLanguageDbChanges(main)
                    ' 6022 and 6023 run identical lists, starting with SOSLinkDbChanges and
                    ' GSTDbChanges before these two calls.
                    ShieldAllShipmentsDbChanges(main)
                    GstRulesForJoAndSaDbChanges(main)
                    'end sprint 51

                    GstRulesForTnDbChanges(main)
                    'begin sprint 52
                    GstRulesForNzDbChanges(main)
                    AutoGenerateCommercialInvoiceForDOMDbChanges(main)
                    DefaultServicesForDomAndExpDbChanges(main)
                    GstRulesForTrDbChanges(main)
                    GstRulesForAllDbChanges(main)
                    GstRulesExportToExcel(main)
                    GstRulesForIOSSDbChanges(main)
                    'end sprint 52
                    GstRulesCODLimits(main)
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written last.
                    UpdateMainDBVersion(main)

                ElseIf dbMainSettings.Version = 6023 Then

                    'begin sprint 44
                    SOSLinkDbChanges(main)
                    'end sprint 44

                    'begin sprint 45
                    GSTDbChanges(main)
                    'end sprint 45

                    'begin sprint 51
                    TurkishLanguageDbChanges(main)
                    ' Same list as the 6022 branch.
                    ShieldAllShipmentsDbChanges(main)
                    GstRulesForJoAndSaDbChanges(main)
                    'end sprint 51

                    GstRulesForTnDbChanges(main)
                    'begin sprint 52
                    GstRulesForNzDbChanges(main)
                    AutoGenerateCommercialInvoiceForDOMDbChanges(main)
                    DefaultServicesForDomAndExpDbChanges(main)
                    GstRulesForTrDbChanges(main)
                    GstRulesForAllDbChanges(main)
                    GstRulesExportToExcel(main)
                    GstRulesForIOSSDbChanges(main)
                    'end sprint 52
                    GstRulesCODLimits(main)
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written last.
                    UpdateMainDBVersion(main)

                ElseIf (dbMainSettings.Version = 6024) OrElse (dbMainSettings.Version = 6025) Then

                    'begin sprint 45
                    GSTDbChanges(main)
                    'end sprint 45

                    'begin sprint 51
                    TurkishLanguageDbChanges(main)
                    ' 6024 and 6025 share one branch that starts at GSTDbChanges, skipping
                    ' SOSLinkDbChanges.
                    ShieldAllShipmentsDbChanges(main)
                    GstRulesForJoAndSaDbChanges(main)
                    'end sprint 51

                    GstRulesForTnDbChanges(main)
                    'begin sprint 52
                    GstRulesForNzDbChanges(main)
                    AutoGenerateCommercialInvoiceForDOMDbChanges(main)
                    DefaultServicesForDomAndExpDbChanges(main)
                    GstRulesForTrDbChanges(main)
                    GstRulesForAllDbChanges(main)
                    GstRulesExportToExcel(main)
                    GstRulesForIOSSDbChanges(main)
                    'end sprint 52
                    GstRulesCODLimits(main)
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written last.
                    UpdateMainDBVersion(main)

                ElseIf dbMainSettings.Version = 6026 Then

                    'begin sprint 51
                    TurkishLanguageDbChanges(main)
                    ' 6026 starts with TurkishLanguageDbChanges just above.
                    ShieldAllShipmentsDbChanges(main)
                    GstRulesForJoAndSaDbChanges(main)
                    'end sprint 51

                    GstRulesForTnDbChanges(main)
                    'begin sprint 52
                    GstRulesForNzDbChanges(main)
                    AutoGenerateCommercialInvoiceForDOMDbChanges(main)
                    DefaultServicesForDomAndExpDbChanges(main)
                    GstRulesForTrDbChanges(main)
                    GstRulesForAllDbChanges(main)
                    GstRulesExportToExcel(main)
                    GstRulesForIOSSDbChanges(main)
                    'end sprint 52
                    GstRulesCODLimits(main)
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written last.
                    UpdateMainDBVersion(main)

                ElseIf (dbMainSettings.Version = 6027) OrElse (dbMainSettings.Version = 6028) OrElse (dbMainSettings.Version = 6029) Then

                    ' Versions 6027 to 6029 skip TurkishLanguageDbChanges and
                    ' ShieldAllShipmentsDbChanges and start at this call.
                    GstRulesForJoAndSaDbChanges(main)
                    GstRulesForTnDbChanges(main)
                    'begin sprint 52
                    GstRulesForNzDbChanges(main)
                    AutoGenerateCommercialInvoiceForDOMDbChanges(main)
                    DefaultServicesForDomAndExpDbChanges(main)
                    GstRulesForTrDbChanges(main)
                    GstRulesForAllDbChanges(main)
                    ' IOSS runs before export in this branch.
                    GstRulesForIOSSDbChanges(main)
                    GstRulesExportToExcel(main)
                    'end sprint 52
                    GstRulesCODLimits(main)
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written last.
                    UpdateMainDBVersion(main)

                ElseIf dbMainSettings.Version = 6030 Then

                    ' 6030 starts at GstRulesForTnDbChanges, the first call it has not yet had.
                    GstRulesForTnDbChanges(main)
                    'begin sprint 52
                    GstRulesForNzDbChanges(main)
                    AutoGenerateCommercialInvoiceForDOMDbChanges(main)
                    DefaultServicesForDomAndExpDbChanges(main)
                    GstRulesForTrDbChanges(main)
                    GstRulesForAllDbChanges(main)
                    ' Export runs before IOSS here.
                    GstRulesExportToExcel(main)
                    GstRulesForIOSSDbChanges(main)
                    'end sprint 52
                    GstRulesCODLimits(main)
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written last.
                    UpdateMainDBVersion(main)

                ElseIf dbMainSettings.Version = 6031 Then

                    'begin sprint 52
                    GstRulesForNzDbChanges(main)
                    ' 6031 starts at GstRulesForNzDbChanges just above.
                    AutoGenerateCommercialInvoiceForDOMDbChanges(main)
                    DefaultServicesForDomAndExpDbChanges(main)
                    GstRulesForTrDbChanges(main)
                    GstRulesForAllDbChanges(main)
                    GstRulesForIOSSDbChanges(main)
                    GstRulesExportToExcel(main)
                    'end sprint 52
                    GstRulesCODLimits(main)
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written last.
                    UpdateMainDBVersion(main)

                ElseIf (dbMainSettings.Version = 6032) OrElse (dbMainSettings.Version = 6033) Then

                    ' 6032 and 6033 skip AutoGenerateCommercialInvoiceForDOMDbChanges and
                    ' DefaultServicesForDomAndExpDbChanges and start here.
                    GstRulesForTrDbChanges(main)
                    GstRulesForAllDbChanges(main)
                    GstRulesForIOSSDbChanges(main)
                    GstRulesExportToExcel(main)
                    'end sprint 52
                    GstRulesCODLimits(main)
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written last.
                    UpdateMainDBVersion(main)

                ElseIf (dbMainSettings.Version = 6034) OrElse (dbMainSettings.Version = 6035) Then

                    ' 6034 and 6035 start at GstRulesForAllDbChanges.
                    GstRulesForAllDbChanges(main)
                    GstRulesForIOSSDbChanges(main)
                    GstRulesExportToExcel(main)
                    'end sprint 52
                    GstRulesCODLimits(main)
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written last.
                    UpdateMainDBVersion(main)

                ElseIf dbMainSettings.Version = 6036 Then

                    ' 6036 starts at the IOSS step.
                    GstRulesForIOSSDbChanges(main)
                    GstRulesExportToExcel(main)
                    'end sprint 52
                    GstRulesCODLimits(main)
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written last.
                    UpdateMainDBVersion(main)

                ElseIf dbMainSettings.Version = 6037 Then

                    ' 6037 needs only the export step before the common tail.
                    GstRulesExportToExcel(main)
                    'end sprint 52
                    GstRulesCODLimits(main)
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written last.
                    UpdateMainDBVersion(main)

                ElseIf (dbMainSettings.Version = 6038) OrElse (dbMainSettings.Version = 6039) OrElse (dbMainSettings.Version = 6040) Then

                    ' 6038, 6039 and 6040 start at the common tail, and the 6041 and 6042 branches
                    ' below repeat this list exactly.
                    GstRulesCODLimits(main)
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written last.
                    UpdateMainDBVersion(main)
                ElseIf (dbMainSettings.Version = 6041) Then
                    ' Identical to the branch above.
                    GstRulesCODLimits(main)
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written last.
                    UpdateMainDBVersion(main)
                ElseIf (dbMainSettings.Version = 6042) Then

                    ' Identical to the 6038 to 6041 lists.
                    GstRulesCODLimits(main)
                    GstRulesCollectionInvalidCities(main)
                    GstRulesShprRefNo2(main)
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written last.
                    UpdateMainDBVersion(main)

                ElseIf (dbMainSettings.Version = 6043) Then

                    ' 6043 skips GstRulesCODLimits, GstRulesCollectionInvalidCities and
                    ' GstRulesShprRefNo2, and the 6044 and 6045 branches run this same list.
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written last.
                    UpdateMainDBVersion(main)
                ElseIf (dbMainSettings.Version = 6044) Then
                    ' Same list as 6043.
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written last.
                    UpdateMainDBVersion(main)
                ElseIf (dbMainSettings.Version = 6045) Then
                    ' 6045 runs the same list as 6044, ending with the three short-code steps
                    ' before the version is recorded.
                    AddExporterTypeImportDefinition(main)
                    AddImportWayBillItemsSystemSettings(main)
                    AddWayBillItemsImportDefinitions(main)
                    AddLimitationsOfLiabilitySystemSettings(main)
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    AddServicesToRUHEntity()
                    ' The short-code steps appear in every branch up to 6047. In each branch that
                    ' runs AddServicesToRUHEntity they follow it, just before the version update.
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)

                    UpdateMainDBVersion(main)
                ElseIf (dbMainSettings.Version = 6046) Then
                    ' 6046 skips AddExporterTypeImportDefinition,
                    ' AddImportWayBillItemsSystemSettings, AddWayBillItemsImportDefinitions and
                    ' AddLimitationsOfLiabilitySystemSettings, and starts at
                    ' AddShipmentLogPermission.
                    AddShipmentLogPermission(main)
                    AddEORIFields(main)
                    AddIOSSImportDefinitions(main)
                    ' AddServicesToRUHEntity is called without main.
                    AddServicesToRUHEntity()
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' The version is written last.
                    UpdateMainDBVersion(main)
                ElseIf (dbMainSettings.Version = 6047) Then
                    ' A database at 6047 needs only the three short-code steps.
                    AddShortCodeFields(main)
                    AddShortCodeFieldsToGlobalDB()
                    AddShortCodeImportDefinitions(main)
                    ' Only the 6047 branch ends with UpdateMainDBVersionTo6048 instead of
                    ' UpdateMainDBVersion. What each of the two writes is decided inside those
                    ' helpers.
                    UpdateMainDBVersionTo6048(main)
                End If

                ' Region post code changes run when the starting version is below 6006, after the
                ' main branch has finished and written its version. The test reads the record
                ' loaded at the start. Worked example: starting at 6005, the 6005 branch runs and
                ' then all four regions are altered; starting at 6006, none are.
                If (dbMainSettings.Version < 6006) Then
                    'Locations
                    Using Locations As New DBRegion("A", False)
                        ' Engine test inside each region: on VistaDB both post code indexes are
                        ' dropped before the alter and recreated after it. On SQL Server no drop
                        ' is issued here, and the indexes are only created after the alter.
                        If DBSettings.GetDBConnectionInformation().CurrentEngine = DBProvider.VistaDB Then   '' Change for IX_PostCodeFrom and IX_PostCodeTo for both engines
                            ' Dropping the indexes first lets the columns they cover be altered.
                            Locations.DB.ExecuteNonQuery("Drop Index IX_PostCodeFrom On PostCodes")
                            Locations.DB.ExecuteNonQuery("Drop Index IX_PostCodeTo On PostCodes")
                        End If
                        ' PostCodeFrom and PostCodeTo become varchar(15) and nullable.
                        Locations.DB.ExecuteNonQuery("Alter Table Postcodes Alter Column PostCodeFrom varchar(15) Null")
                        Locations.DB.ExecuteNonQuery("Alter Table Postcodes Alter Column PostCodeTo varchar(15) Null")
                        If DBSettings.GetDBConnectionInformation().CurrentEngine = DBProvider.VistaDB Then   '' Change for IX_PostCodeFrom and IX_PostCodeTo for both engines
                            ' VistaDB gets plain CREATE INDEX statements. Creating IX_PostCodeTo
                            ' before IX_PostCodeFrom makes no difference to the result.
                            Locations.DB.ExecuteNonQuery("CREATE INDEX IX_PostCodeTo ON PostCodes (PostCodeTo)")
                            Locations.DB.ExecuteNonQuery("CREATE INDEX IX_PostCodeFrom ON PostCodes (PostCodeFrom)")
                        Else
                            '' For SQL Server Databases
                            Locations.DB.ExecuteNonQuery("CREATE NONCLUSTERED INDEX IX_PostCodeFrom ON dbo.PostCodes(PostCodeFrom Asc) " & _
                                                         "WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, SORT_IN_TEMPDB = OFF, DROP_EXISTING = OFF, ONLINE = OFF, " & _
                                                         "ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON, FILLFACTOR = 90) ON [PRIMARY]")
                            ' The SQL Server form uses fill factor 90, leaving about a tenth of
                            ' each leaf page free for later inserts, and puts the index on the
                            ' PRIMARY filegroup. With DROP_EXISTING = OFF, it does not replace an
                            ' index that already holds this name.
                            Locations.DB.ExecuteNonQuery("CREATE NONCLUSTERED INDEX IX_PostCodeTo ON dbo.PostCodes(PostCodeTo Asc) " & _
                                         "WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, SORT_IN_TEMPDB = OFF, DROP_EXISTING = OFF, ONLINE = OFF, " & _
                                         "ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON, FILLFACTOR = 90) ON [PRIMARY]")
                        End If
                    End Using

                    'Locations
                    Using Locations As New DBRegion("B", False)
                        ' The second region database gets the same drop, alter and recreate
                        ' sequence on VistaDB, and alter then create on SQL Server. Each Using
                        ' block disposes its region wrapper before the next one opens.
                        If DBSettings.GetDBConnectionInformation().CurrentEngine = DBProvider.VistaDB Then   '' Change for IX_PostCodeFrom and IX_PostCodeTo for both engines
                            Locations.DB.ExecuteNonQuery("Drop Index IX_PostCodeFrom On PostCodes")
                            Locations.DB.ExecuteNonQuery("Drop Index IX_PostCodeTo On PostCodes")
                        End If
                        ' Column widths and nullability match the first region exactly.
                        Locations.DB.ExecuteNonQuery("Alter Table Postcodes Alter Column PostCodeFrom varchar(15) Null")
                        Locations.DB.ExecuteNonQuery("Alter Table Postcodes Alter Column PostCodeTo varchar(15) Null")
                        ' On VistaDB, the indexes dropped above are recreated after the alter.
                        If DBSettings.GetDBConnectionInformation().CurrentEngine = DBProvider.VistaDB Then   '' Change for IX_PostCodeFrom and IX_PostCodeTo for both engines
                            Locations.DB.ExecuteNonQuery("CREATE INDEX IX_PostCodeTo ON PostCodes (PostCodeTo)")
                            Locations.DB.ExecuteNonQuery("CREATE INDEX IX_PostCodeFrom ON PostCodes (PostCodeFrom)")
                        Else
                            '' For SQL Server Databases
                            Locations.DB.ExecuteNonQuery("CREATE NONCLUSTERED INDEX IX_PostCodeFrom ON dbo.PostCodes(PostCodeFrom Asc) " & _
                                                         "WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, SORT_IN_TEMPDB = OFF, DROP_EXISTING = OFF, ONLINE = OFF, " & _
                                                         "ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON, FILLFACTOR = 90) ON [PRIMARY]")
                            ' Same SQL Server options as in the first region: fill factor 90,
                            ' PRIMARY filegroup, no replacement of an existing index.
                            Locations.DB.ExecuteNonQuery("CREATE NONCLUSTERED INDEX IX_PostCodeTo ON dbo.PostCodes(PostCodeTo Asc) " & _
                                         "WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, SORT_IN_TEMPDB = OFF, DROP_EXISTING = OFF, ONLINE = OFF, " & _
                                         "ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON, FILLFACTOR = 90) ON [PRIMARY]")
                        End If
                    End Using

                    'Locations
                    Using Locations As New DBRegion("C", False)
                        ' The third region database repeats the engine-dependent index handling
                        ' around the same column changes.
                        If DBSettings.GetDBConnectionInformation().CurrentEngine = DBProvider.VistaDB Then   '' Change for IX_PostCodeFrom and IX_PostCodeTo for both engines
                            Locations.DB.ExecuteNonQuery("Drop Index IX_PostCodeFrom On PostCodes")
                            Locations.DB.ExecuteNonQuery("Drop Index IX_PostCodeTo On PostCodes")
                        End If
                        ' PostCodeFrom and PostCodeTo become varchar(15) and nullable here too.
                        Locations.DB.ExecuteNonQuery("Alter Table Postcodes Alter Column PostCodeFrom varchar(15) Null")
                        Locations.DB.ExecuteNonQuery("Alter Table Postcodes Alter Column PostCodeTo varchar(15) Null")
                        ' Recreation follows the alter on VistaDB; SQL Server gets the
                        ' nonclustered form.
                        If DBSettings.GetDBConnectionInformation().CurrentEngine = DBProvider.VistaDB Then   '' Change for IX_PostCodeFrom and IX_PostCodeTo for both engines
                            Locations.DB.ExecuteNonQuery("CREATE INDEX IX_PostCodeTo ON PostCodes (PostCodeTo)")
                            Locations.DB.ExecuteNonQuery("CREATE INDEX IX_PostCodeFrom ON PostCodes (PostCodeFrom)")
                        Else
                            '' For SQL Server Databases
                            Locations.DB.ExecuteNonQuery("CREATE NONCLUSTERED INDEX IX_PostCodeFrom ON dbo.PostCodes(PostCodeFrom Asc) " & _
                                                         "WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, SORT_IN_TEMPDB = OFF, DROP_EXISTING = OFF, ONLINE = OFF, " & _
                                                         "ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON, FILLFACTOR = 90) ON [PRIMARY]")
                            ' Creates IX_PostCodeTo with the same options as IX_PostCodeFrom
                            ' above.
                            Locations.DB.ExecuteNonQuery("CREATE NONCLUSTERED INDEX IX_PostCodeTo ON dbo.PostCodes(PostCodeTo Asc) " & _
                                         "WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, SORT_IN_TEMPDB = OFF, DROP_EXISTING = OFF, ONLINE = OFF, " & _
                                         "ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON, FILLFACTOR = 90) ON [PRIMARY]")
                        End If
                    End Using

                    'Locations
                    Using Locations As New DBRegion("D", False)
                        ' The fourth region database runs the same sequence as the other three.
                        If DBSettings.GetDBConnectionInformation().CurrentEngine = DBProvider.VistaDB Then   '' Change for IX_PostCodeFrom and IX_PostCodeTo for both engines
                            Locations.DB.ExecuteNonQuery("Drop Index IX_PostCodeFrom On PostCodes")
                            Locations.DB.ExecuteNonQuery("Drop Index IX_PostCodeTo On PostCodes")
                        End If
                        ' Same column change as in the other regions.
                        Locations.DB.ExecuteNonQuery("Alter Table Postcodes Alter Column PostCodeFrom varchar(15) Null")
                        Locations.DB.ExecuteNonQuery("Alter Table Postcodes Alter Column PostCodeTo varchar(15) Null")
                        ' Indexes are recreated by engine after the alter.
                        If DBSettings.GetDBConnectionInformation().CurrentEngine = DBProvider.VistaDB Then   '' Change for IX_PostCodeFrom and IX_PostCodeTo for both engines
                            Locations.DB.ExecuteNonQuery("CREATE INDEX IX_PostCodeTo ON PostCodes (PostCodeTo)")
                            Locations.DB.ExecuteNonQuery("CREATE INDEX IX_PostCodeFrom ON PostCodes (PostCodeFrom)")
                        Else
                            '' For SQL Server Databases
                            Locations.DB.ExecuteNonQuery("CREATE NONCLUSTERED INDEX IX_PostCodeFrom ON dbo.PostCodes(PostCodeFrom Asc) " & _
                                                         "WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, SORT_IN_TEMPDB = OFF, DROP_EXISTING = OFF, ONLINE = OFF, " & _
                                                         "ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON, FILLFACTOR = 90) ON [PRIMARY]")
                            ' Last of the four region updates. The main wrapper is disposed only
                            ' after this block ends, so the main instance stays open while the
                            ' regions are altered.
                            Locations.DB.ExecuteNonQuery("CREATE NONCLUSTERED INDEX IX_PostCodeTo ON dbo.PostCodes(PostCodeTo Asc) " & _
                                         "WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, SORT_IN_TEMPDB = OFF, DROP_EXISTING = OFF, ONLINE = OFF, " & _
                                         "ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON, FILLFACTOR = 90) ON [PRIMARY]")
                        End If
                    End Using
                End If


            End Using

        End Sub

    End Class

End Namespace
