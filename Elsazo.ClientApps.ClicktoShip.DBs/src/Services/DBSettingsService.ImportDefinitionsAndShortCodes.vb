' Upgrade steps that change the schema and seed data of the main, global and region D databases
' through fixed SQL statements. Most steps run on the DB of a DBMain the caller passes in, while
' the region and global steps open and dispose their own DBRegion or DBGlobal. Steps without a Try
' pass any SQL error up to the caller. The short-code steps catch and ignore errors, so they can
' run again against a database that already has their changes. Two steps stamp the main database
' version as 6047 and 6048 in the DBs table.
Imports Elsazo.ClientApps.Lib.Framework
Imports System.Data.Common

Namespace Services

    Partial Public Class DBSettingsService

        ''' <summary>
        ''' Add the receiver phones label setting and the Istanbul and ALL GST rules
        ''' </summary>
        ''' <param name="DbMain">The current main db object</param>
        ''' <remarks></remarks>
        Private Shared Sub GstRulesForAllDbChanges(DbMain As DBMain)
            ' The column is added nullable, filled for every existing row, then made NOT NULL,
            ' because SQL Server rejects adding a NOT NULL column without a default to a table
            ' that already has rows; existing settings get 1, so phones are shown.
            DbMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD ShowReceiverPhonesOnLabels BIT NULL")
            DbMain.DB.ExecuteNonQuery("UPDATE System_Settings SET ShowReceiverPhonesOnLabels = 1")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN ShowReceiverPhonesOnLabels BIT Not NULL")
            ' These inserts give no column list, so the six values must match the GstRules column
            ' order; there is no existence check, so a second run inserts IDs 8 and 9 again.
            DbMain.DB.ExecuteNonQuery("INSERT INTO GstRules VALUES (8, 1, 2, 'Elsazo.ClientApps.ClickToShip.Application.frmAdditionalProperties_Istanbul', '', 'Elsazo.ClientApps.ClickToShip.Lib.GstRulesProcessors.GstRuleProcessor_Istanbul')")
            DbMain.DB.ExecuteNonQuery("INSERT INTO GstRules VALUES (9, 3, 1, 'Elsazo.ClientApps.ClickToShip.Application.frmAdditionalProperties_ALL', '', 'Elsazo.ClientApps.ClickToShip.Lib.GstRulesProcessors.GstRuleProcessor_ALL')")
        End Sub

        ''' <summary>
        ''' Insert a new definition for Exporter Type 
        ''' </summary>
        ''' <param name="DbMain">The current main db object</param>
        ''' <remarks></remarks>
        Private Shared Sub AddExporterTypeImportDefinition(DbMain As DBMain)
            ' The explicit ID 65 and field category 5 are fixed, and the row names
            ' ExporterTypeValidator to run before import.
            DbMain.DB.ExecuteNonQuery("INSERT ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (65, 1, 'ExporterType', 0, 12, 0, '', 'Text', '', 1, 'ExporterTypeValidator', 0, '', 5)")
        End Sub

        ''' <summary>
        ''' Alter system settings on main db
        ''' </summary>
        ''' <param name="DbMain">The current main db object</param>
        ''' <remarks></remarks>
        Private Shared Sub AddImportWayBillItemsSystemSettings(DbMain As DBMain)
            ' Same nullable, fill, NOT NULL sequence as the receiver phones setting, with existing
            ' rows set to 0.
            DbMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD ImportWayBillItems BIT NULL")
            DbMain.DB.ExecuteNonQuery("UPDATE System_Settings SET ImportWayBillItems = 0")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN ImportWayBillItems BIT NOT NULL")
        End Sub

        Private Shared Sub AddWayBillItemsImportDefinitions(DbMain As DBMain)
            ' Category 7 is inserted first so that the five definitions below, IDs 66 to 70, point
            ' at a category that already exists.
            DbMain.DB.ExecuteNonQuery("INSERT FieldsCategories (ID,Text) VALUES (7, 'Waybill Items')")
            DbMain.DB.ExecuteNonQuery("INSERT ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (66, 1, 'Description', 1, 1, 0, '', 'Text', '', 0, ' ', 0, ' ', 7)")
            DbMain.DB.ExecuteNonQuery("INSERT ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (67, 1, 'Quantity', 1, 9, 0, '', 'Number', '', 0, '', 0, '', 7)")
            DbMain.DB.ExecuteNonQuery("INSERT ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (68, 1, 'HsCode', 0, 1, 0, '', 'Text', '', 0, '', 0, '', 7)")
            DbMain.DB.ExecuteNonQuery("INSERT ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (69, 1, 'ManufacturingCountry', 0, 2, 0, '', 'Text', '', 1, 'ManufacturingCountryValidator', 0, '', 7)")
            DbMain.DB.ExecuteNonQuery("INSERT ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (70, 1, 'UnitPrice', 1, 9, 0, '', 'Number', '', 0, '', 0, '', 7)")
        End Sub

        Private Shared Sub AddLimitationsOfLiabilitySystemSettings(DbMain As DBMain)
            ' Both texts use the nullable, fill, NOT NULL sequence; the default text is 30
            ' characters, within the 50 the column allows.
            DbMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD LimitationOfLiabilityEXP NVARCHAR(50) NULL")
            DbMain.DB.ExecuteNonQuery("UPDATE System_Settings SET LimitationOfLiabilityEXP = 'ONE HUNDRED DOLLARS - USD $100'")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN LimitationOfLiabilityEXP NVARCHAR(50) NOT NULL")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD LimitationOfLiabilityDOM NVARCHAR(50) NULL")
            DbMain.DB.ExecuteNonQuery("UPDATE System_Settings SET LimitationOfLiabilityDOM = 'ONE HUNDRED DOLLARS - USD $100'")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN LimitationOfLiabilityDOM NVARCHAR(50) NOT NULL")
        End Sub

        Private Shared Sub AddShipmentLogPermission(DbMain As DBMain)
            ' IDENTITY_INSERT must be ON to give an identity column an explicit ID, and SQL Server
            ' allows it on only one table per session, so it is switched OFF before the next
            ' table; this relies on DbMain.DB running all six statements on one connection.
            DbMain.DB.ExecuteNonQuery("SET IDENTITY_INSERT Permissions ON")
            DbMain.DB.ExecuteNonQuery("INSERT INTO Permissions (ID, Text, Module_ID) VALUES (50, 'Able to delete shipment log date range', 4)")
            DbMain.DB.ExecuteNonQuery("SET IDENTITY_INSERT Permissions OFF")

            DbMain.DB.ExecuteNonQuery("SET IDENTITY_INSERT UserGroupsPermissions ON")
            ' Gives user group 1 permission 50, marked as checked.
            DbMain.DB.ExecuteNonQuery("INSERT INTO UserGroupsPermissions (ID, Group_ID, Permission_ID, Checked) VALUES (50, 1, 50, 1)")
            DbMain.DB.ExecuteNonQuery("SET IDENTITY_INSERT UserGroupsPermissions OFF")
        End Sub

        Private Shared Sub AddEORIFields(DbMain As DBMain)
            ' Existing rows get empty strings below, but the columns stay nullable, so rows
            ' inserted later without a value hold NULL.
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD EORI VARCHAR(20) NULL")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Waybills ADD ShipperEORI VARCHAR(20) NULL")
            DbMain.DB.ExecuteNonQuery("ALTER TABLE Waybills ADD ConsigneeEORI VARCHAR(20) NULL")
            DbMain.DB.ExecuteNonQuery("UPDATE Accounts SET EORI = ''")
            DbMain.DB.ExecuteNonQuery("UPDATE Waybills SET ShipperEORI = ''")
            DbMain.DB.ExecuteNonQuery("UPDATE Waybills SET ConsigneeEORI  = ''")
        End Sub

        Private Shared Sub AddIOSSImportDefinitions(DBMain As DBMain)
            ' Adds ID 71 under field category 6, with IOSSValidator run before import.
            DBMain.DB.ExecuteNonQuery("INSERT ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (71, 1, 'Shipper_IOSS', 0, 1, 0, '', 'Text', '', 1, 'IOSSValidator', 0, '', 6)")

        End Sub

        Private Shared Sub AddServicesToRUHEntity()
            ' Opens region D itself, and Using disposes it, which closes its connection. The
            ' UPDATE appends to the list, so "ABC" becomes "ABC,GPX,GDX"; a second run appends
            ' again, and a NULL list stays NULL under SQL Server's default null concatenation.
            Using RegionD As New DBRegion("D")
                RegionD.DB.ExecuteNonQuery("UPDATE Entities SET AllowedIncomingServices = AllowedIncomingServices + ',GPX' + ',GDX' WHERE EntityCode = 'RUH'")
            End Using
        End Sub

        Private Shared Sub UpdateMainDBVersion(DBMain As DBMain)
            ' Writes the version as a string into the DBs row named Main; the method below does
            ' the same with 6048.
            DBMain.DB.ExecuteNonQuery("Update DBs Set Version = '6047' Where Name = 'Main' ")

        End Sub

        Private Shared Sub UpdateMainDBVersionTo6048(DBMain As DBMain)
            DBMain.DB.ExecuteNonQuery("Update DBs Set Version = '6048' Where Name = 'Main' ")
        End Sub

        Private Shared Sub AddShortCodeImportDefinitions(DBMain As DBMain)
            Try
                Dim result As Object = Nothing

                Try
                    ' A failing count query, for example on a missing table, is treated as 0, so
                    ' the insert is still tried and any error it raises is dropped by the outer
                    ' Catch.
                    result = DBMain.DB.ExecuteScalar("SELECT COUNT(*) FROM ImportFieldDefinitions WHERE ID = 72")
                Catch
                    result = 0
                End Try

                ' Inserts only when no row with ID 72 exists, so rerunning adds no duplicate; a
                ' Nothing result skips the insert.
                If Not result Is Nothing AndAlso CInt(result) = 0 Then
                    DBMain.DB.ExecuteNonQuery("INSERT ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (72, 1, 'ShortCode', 0, 1, 0, '', 'Text', '', 1, 'ShortCodeValidator', 0, '', 4)")
                End If

            Catch ex As Exception
            End Try
        End Sub

        Private Shared Sub AddShortCodeFields(DBMain As DBMain)
            Try
                ' If the column already exists this ALTER throws and the UPDATE is skipped as
                ' well; the UPDATE only fills NULLs, so a rerun changes no existing short code.
                DBMain.DB.ExecuteNonQuery("ALTER TABLE Waybills ADD ShortCode NVARCHAR(8) NULL")
                DBMain.DB.ExecuteNonQuery("UPDATE Waybills SET ShortCode = '' WHERE ShortCode IS NULL")
            Catch ex As Exception
            End Try
        End Sub

        Private Shared Sub AddShortCodeFieldsToGlobalDB()
            ' Each of the six statements runs in its own Try, so one failure does not skip the
            ' rest, including the NOT NULL changes.
            Try
                ' The outer Try catches failures from opening or disposing DBGlobal, while the
                ' inner ones sit in ExecuteGlobalStatement.
                Using GlobalDB As New DBGlobal

                    ExecuteGlobalStatement(GlobalDB, "ALTER TABLE Countries ADD ShortCodeEnabled BIT NULL")
                    ExecuteGlobalStatement(GlobalDB, "ALTER TABLE Countries ADD ShortCodeEnforced BIT NULL")

                    ' NULLs are filled with 0 before the NOT NULL changes, which would fail while
                    ' any row still holds NULL.
                    ExecuteGlobalStatement(GlobalDB, "UPDATE Countries SET ShortCodeEnabled = 0 WHERE ShortCodeEnabled IS NULL")
                    ExecuteGlobalStatement(GlobalDB, "UPDATE Countries SET ShortCodeEnforced = 0 WHERE ShortCodeEnforced IS NULL")

                    ExecuteGlobalStatement(GlobalDB, "ALTER TABLE Countries ALTER COLUMN ShortCodeEnabled BIT NOT NULL")
                    ExecuteGlobalStatement(GlobalDB, "ALTER TABLE Countries ALTER COLUMN ShortCodeEnforced BIT NOT NULL")

                End Using

            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Any exception from the statement is dropped, so the caller gets no sign that it failed.
        ''' </summary>
        Private Shared Sub ExecuteGlobalStatement(GlobalDB As DBGlobal, sql As String)
            Try
                GlobalDB.DB.ExecuteNonQuery(sql)
            Catch ex As Exception
            End Try
        End Sub


    End Class

End Namespace
