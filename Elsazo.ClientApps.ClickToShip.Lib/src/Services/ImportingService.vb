' Shared helpers that read and write import settings, each through its own short-lived DBMain
' opened in a Using block. They cover field definitions, saved templates with their detail and
' condition rows, and import plugin records. The only state kept between calls is the cache of
' field mapper instances. A template is a TemplateRecord parent with child rows tied to it by
' TemplateID, so deleting and saving handle the children and the parent in a fixed order.
Imports System.Reflection
Imports Elsazo.ClientApps.ClicktoShip.DBs
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.Lib.Framework

Namespace Services

    Public Class ImportingService

        ''' <summary>
        ''' Cache of mapper instances keyed by class name. It is created on first use and never
        ''' emptied, so each name is loaded from the plugin assembly at most once per process.
        ''' </summary>
        Shared _DataMapperClasses As Hashtable = Nothing

        Public Shared Function LoadImportFieldMapper(DataMapperClassName As String) As IImportFieldMapper
            If _DataMapperClasses Is Nothing Then _DataMapperClasses = New Hashtable
            Dim _MapperInstance As IImportFieldMapper = Nothing
            ' A Hashtable lookup of a missing key returns Nothing, which sends the call down the
            ' loading path below.
            _MapperInstance = _DataMapperClasses(DataMapperClassName)
            ' Types in the plugin assembly are matched on their simple Name, without namespace,
            ' and the first match wins. First throws if no type has that name.
            If _MapperInstance Is Nothing Then
                '2020-09-17: Enabling the plugin assembly to host other classes / libraries
                Dim _MapperType = Assembly.Load("ClickToShipImportPlugins").GetTypes().First(Function(ObjectType) ObjectType.Name = DataMapperClassName)
                ' Activator.CreateInstance needs a parameterless constructor on the found type.
                _MapperInstance = Activator.CreateInstance(_MapperType)
                ' The new instance is cached, so later callers asking for the same name share this
                ' one object.
                _DataMapperClasses.Add(DataMapperClassName, _MapperInstance)
            End If
            Return _MapperInstance
        End Function

        Public Shared Function GetImportFieldsDefinitions(ImportType As Integer) As List(Of ImportFieldDefinitionRecord)
            Using DBMain As New Elsazo.ClientApps.ClicktoShip.DBs.DBMain
                ' Every definition row for the import type. Only ImportType 1 is trimmed or
                ' adjusted below; other types return the rows unchanged.
                Dim ImportFields = DBMain.DB.SelectAll(Of ImportFieldDefinitionRecord)("ImportType", ImportType)

                If ImportType = 1 Then
                    'Checking the allow waybill number
                    Dim AllowManualAWBNumberEntry = DBMain.DB.SelectAll(Of AccountRecord)("AllowManualAWBNumberEntry", True)
                    ' Waybill_No stays in the list only if at least one account has
                    ' AllowManualAWBNumberEntry set to True.
                    If AllowManualAWBNumberEntry Is Nothing OrElse AllowManualAWBNumberEntry.Count = 0 Then
                        ImportFields = (From _Field In ImportFields Where _Field.FieldName <> "Waybill_No" Select _Field).ToList
                    End If

                    ' When waybill item importing is off, every field in category 7 is dropped.
                    ' When it is on, Shpr_Ref_No is marked required on the in-memory record being
                    ' returned, and this method writes nothing back.
                    If Not SettingsService.GetSettings.ImportWayBillItems Then
                        ImportFields = (From _Field In ImportFields Where _Field.FieldCategoryID <> 7 Select _Field).ToList
                    Else
                        '2018-05-08: Making the referece number importing fields required
                        ImportFields.FirstOrDefault(Function(_Field) _Field.FieldName = "Shpr_Ref_No").Required = True
                    End If
                End If
                Return ImportFields
            End Using
        End Function

        Public Shared Function GetTemplates(ImportType As Integer, ScanToPrint As Boolean) As List(Of TemplateRecord)
            Using DBMain As New Elsazo.ClientApps.ClicktoShip.DBs.DBMain
                Dim SearchOptions = New SearchOptions
                SearchOptions.FilterOptions.Add(New FilterByOptions("ImportType", FilterByOptions.FilterOperatorOptions.EqualsTo, ImportType))
                SearchOptions.FilterOptions.Add(New FilterByOptions("Hidden", FilterByOptions.FilterOperatorOptions.EqualsTo, False))
                SearchOptions.FilterOptions.Add(New FilterByOptions("IsScanToPrint", FilterByOptions.FilterOperatorOptions.EqualsTo, ScanToPrint))
                ' The three filters on import type, hidden flag and scan-to-print flag narrow the
                ' rows, and the result is sorted by Name.
                Return (From _Records In DBMain.DB.SelectAll(Of TemplateRecord)(SearchOptions) Order By _Records.Name Select _Records).ToList
            End Using
        End Function

        Public Shared Function GetTemplate(ID As Integer) As FullTemplateRecord
            Using DBMain As New Elsazo.ClientApps.ClicktoShip.DBs.DBMain
                Dim Template = DBMain.DB.SelectByKey(Of TemplateRecord)(ID)
                Dim SearchOptions = New SearchOptions
                ' One SearchOptions serves both child queries because detail and condition rows
                ' both link to the template through the TemplateID column.
                SearchOptions.FilterOptions.Add(New FilterByOptions("TemplateID", FilterByOptions.FilterOperatorOptions.EqualsTo, ID))
                Dim TemplateDetailRecords = DBMain.DB.SelectAll(Of TemplateDetailRecord)(SearchOptions)
                Dim TemplateConditions = DBMain.DB.SelectAll(Of TemplateConditionRecord)(SearchOptions)
                Return New FullTemplateRecord(Template, TemplateDetailRecords, TemplateConditions)
            End Using
        End Function

        Public Shared Function GetByIDTemplateRecord(ByVal TemplateID As Integer) As TemplateRecord
            Using DBMain As New Elsazo.ClientApps.ClicktoShip.DBs.DBMain
                Return DBMain.DB.SelectByKey(Of TemplateRecord)(TemplateID)
            End Using
        End Function
        Public Shared Function GetByNameTemplateRecord(ByVal TemplateName As String, ByVal ImportType As Integer) As TemplateRecord
            Using DBMain As New Elsazo.ClientApps.ClicktoShip.DBs.DBMain
                Dim SearchOptions = New SearchOptions
                SearchOptions.FilterOptions.Add(New FilterByOptions("ImportType", FilterByOptions.FilterOperatorOptions.EqualsTo, ImportType))
                SearchOptions.FilterOptions.Add(New FilterByOptions("Name", FilterByOptions.FilterOperatorOptions.EqualsTo, TemplateName))
                ' Returns Nothing when no template of that import type has the given name.
                Return (From _Record In DBMain.DB.SelectAll(Of TemplateRecord)(SearchOptions) Select _Record).FirstOrDefault
            End Using
        End Function
        Public Shared Function GetByTemplateIDTemplateDetailRecords(ByVal TemplateID As Integer) As List(Of TemplateDetailRecord)
            Using DBMain As New Elsazo.ClientApps.ClicktoShip.DBs.DBMain
                Return DBMain.DB.SelectAll(Of TemplateDetailRecord)("TemplateID", TemplateID)
            End Using
        End Function
        Public Shared Sub DeleteTemplate(ID As Integer)
            Using DBMain As New Elsazo.ClientApps.ClicktoShip.DBs.DBMain()
                Dim SearchOptions = New SearchOptions
                SearchOptions.FilterOptions.Add(New FilterByOptions("TemplateID", FilterByOptions.FilterOperatorOptions.EqualsTo, ID))
                ' Child rows go first, and the parent TemplateRecord is removed last.
                DBMain.DB.DeleteAll(Of TemplateDetailRecord)(SearchOptions)
                DBMain.DB.DeleteAll(Of TemplateConditionRecord)(SearchOptions)
                DBMain.DB.Delete(Of TemplateRecord)(ID)
            End Using
        End Sub

        Public Shared Sub SaveTemplate(TemplateRecord As TemplateRecord, TemplateDetailRecords As List(Of TemplateDetailRecord), TemplateConditions As List(Of TemplateConditionRecord))
            ' The connection is opened with True and ends with CompleteTransaction, so these
            ' deletes and adds finish together. If an exception is thrown first,
            ' CompleteTransaction is never reached.
            Using DBMain As New Elsazo.ClientApps.ClicktoShip.DBs.DBMain(True)
                ' A nonzero ID counts as True and marks an existing template. Its old children are
                ' wiped, then rebuilt from the lists passed in, so afterwards the stored children
                ' match those lists exactly.
                If TemplateRecord.ID Then
                    'Deleting
                    Dim SearchOptions = New SearchOptions
                    SearchOptions.FilterOptions.Add(New FilterByOptions("TemplateID", FilterByOptions.FilterOperatorOptions.EqualsTo, TemplateRecord.ID))
                    DBMain.DB.DeleteAll(Of TemplateDetailRecord)(SearchOptions)
                    DBMain.DB.DeleteAll(Of TemplateConditionRecord)(SearchOptions)
                    'Updating
                    DBMain.DB.Update(TemplateRecord)
                Else
                    ' The child loops below read TemplateRecord.ID after this Add, so a new
                    ' template's children depend on the ID that Add leaves on the record.
                    DBMain.DB.Add(TemplateRecord)
                End If
                'Re-add
                If TemplateDetailRecords IsNot Nothing Then
                    ' A list that is Nothing is skipped. For an existing template that leaves no
                    ' rows of that kind, because they were already deleted above.
                    For i = 0 To TemplateDetailRecords.Count - 1
                        Dim Detail = TemplateDetailRecords(i)
                        Detail.TemplateID = TemplateRecord.ID
                        DBMain.DB.Add(Detail)
                    Next
                End If
                'Conditions
                If TemplateConditions IsNot Nothing Then
                    For i = 0 To TemplateConditions.Count - 1
                        Dim Detail = TemplateConditions(i)
                        ' Each condition is stamped with the parent ID before it is inserted, just
                        ' as the details are.
                        Detail.TemplateID = TemplateRecord.ID
                        DBMain.DB.Add(Detail)
                    Next
                End If
                DBMain.DB.CompleteTransaction()
            End Using
        End Sub

        Public Shared Function GetImportPlugins(ImportType As Integer) As List(Of ImportPlugin)
            Using _DBMain As New Elsazo.ClientApps.ClicktoShip.DBs.DBMain
                Dim _SearchOptions = New SearchOptions
                ' The type is wrapped in double quotes before the Contains match, so with
                ' ImportType 3 the search text is "3" with its quotes. A stored ImportTypes value
                ' holding "13" then doesn't match type 3.
                _SearchOptions.FilterOptions.Add(New FilterByOptions("ImportTypes", FilterByOptions.FilterOperatorOptions.Contains, $"""{ImportType}"""))
                Return _DBMain.DB.SelectAll(Of ImportPlugin)(_SearchOptions)
            End Using
        End Function

        Public Shared Function GetImportPlugin(ID As Integer) As ImportPlugin
            Using _DBMain As New Elsazo.ClientApps.ClicktoShip.DBs.DBMain
                ' Looks up one plugin by primary key.
                Return _DBMain.DB.SelectByKey(Of ImportPlugin)(ID)
            End Using
        End Function

    End Class

End Namespace
