' Builds the rows of the import form's column-mapping grid, pairing each import field definition
' with a column of the source file or a user-supplied value. SetupColumnsGrid runs the steps in
' order: it loads the field definitions and the source fields, builds the extended row list, fills
' the source-column dropdown, and binds and groups the grid. Mappings come from the saved
' template's detail records when it has any, and otherwise from matching localized display names
' against source column names. After mapping, the required flags are recalculated from
' related-field links and from the shipper and receiver notification fields.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.Helpers.Net

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Partial Public Class BaseImportForm
    Inherits Form

    ''' <summary>
    ''' Definition IDs that the email requirement rules look up in the extended row list; each must
    ''' equal the ID of an import field definition.
    ''' </summary>
    Private Const NotifyReceiverUponShippingID As Integer = 55
    Private Const ReceiverEmailID As Integer = 12
    Private Const NotifyShipperUponShippingID As Integer = 53
    Private Const NotifyShipperUponReceivingID As Integer = 54
    Private Const ShipperEmailID As Integer = 25

#Region "Methods"

    ''' <summary>
    ''' Rebuilds _ImportFieldDefinitionsExtended from the given definitions and reads
    ''' _FullTemplateRecord and _SourceFields, so _SourceFields must already be filled before this
    ''' runs.
    ''' </summary>
    Private Sub BuildColumnsGridDataSource(ImportFieldDefinitions As List(Of Elsazo.ClientApps.ClickToShip.Lib.DataEntities.ImportFieldDefinitionRecord))
        ' Category and field display names are resource strings keyed by the numeric ID as text.
        Dim uiResourcesFieldCategories As Resources.ResourceManager = New Resources.ResourceManager("Elsazo.ClientApps.ClickToShip.Application.FieldCategories", GetType(My.Resources.FieldCategories).Assembly)
        Dim uiResourcesImportFields As Resources.ResourceManager = New Resources.ResourceManager("Elsazo.ClientApps.ClickToShip.Application.ImportFieldsDisplayNames", GetType(My.Resources.ImportFieldsDisplayNames).Assembly)
        Dim columnsGridDataSource As ImportFieldDefinitionExtendedRecord
        Dim sourceColumn As String

        ' A new list is created on each call, so rebuilding replaces the rows instead of adding to
        ' them.
        _ImportFieldDefinitionsExtended = New List(Of ImportFieldDefinitionExtendedRecord)()

        ' try to match up the source files with the list of fields defined for import
        Dim ChildDetailRecords As List(Of TemplateDetailRecord) = New List(Of TemplateDetailRecord)()
        ChildDetailRecords = _FullTemplateRecord.Details

        For Each importFieldDefinition In ImportFieldDefinitions
            columnsGridDataSource = New ImportFieldDefinitionExtendedRecord()
            ' The resource key is the ID converted to a string; for example, ID 12 reads key "12".
            columnsGridDataSource.DisplayName = uiResourcesImportFields.GetString(CStr(importFieldDefinition.ID))
            columnsGridDataSource.EditorType = importFieldDefinition.EditorType
            columnsGridDataSource.FieldName = importFieldDefinition.FieldName
            columnsGridDataSource.Required = importFieldDefinition.Required
            columnsGridDataSource.Category = uiResourcesFieldCategories.GetString(CStr(importFieldDefinition.FieldCategoryID))
            columnsGridDataSource.DataType = importFieldDefinition.DataType
            columnsGridDataSource.RelatedFieldsIDs = importFieldDefinition.RelatedFieldsIDs
            columnsGridDataSource.PerformValidationLogicBeforeImporting = importFieldDefinition.PerformValidationLogicBeforeImporting
            columnsGridDataSource.ID = importFieldDefinition.ID
            columnsGridDataSource.ValidatorClassName = importFieldDefinition.ValidatorClassName
            columnsGridDataSource.HasSpecialDataMappingLogic = importFieldDefinition.HasSpecialDataMappingLogic
            columnsGridDataSource.DataMapperClassName = importFieldDefinition.DataMapperClassName
            columnsGridDataSource.FieldCategoryID = importFieldDefinition.FieldCategoryID
            ' The green arrow marks a required field in the grid and is cleared wherever Required
            ' is later set to False.
            If importFieldDefinition.Required Then
                columnsGridDataSource.Image = My.Resources.Green_Arrow_Right_16_n_p
            End If

            ' When the template has detail records, they are matched on both category ID and field
            ' ID. If no detail matches, the row is added with no source field or user value set.
            If ChildDetailRecords IsNot Nothing AndAlso ChildDetailRecords.Count > 0 Then ' we have detail records. Do not base the lookup on the display language. 
                Dim foundRecord As TemplateDetailRecord = ChildDetailRecords.Find(Function(o) o.FieldCategoryID = importFieldDefinition.FieldCategoryID AndAlso o.FieldID = importFieldDefinition.ID)

                If foundRecord IsNot Nothing Then ' record has been found, get the corresponding source field. 
                    ' A saved source field name is used only if the current source file still has
                    ' that column; otherwise the row falls back to the saved user value, or to
                    ' "(none)".
                    If Not String.IsNullOrEmpty(foundRecord.SourceFieldName) AndAlso _SourceFields.ContainsKey(foundRecord.SourceFieldName) Then
                        columnsGridDataSource.SrcFldName = foundRecord.SourceFieldName
                    ElseIf Not String.IsNullOrEmpty(foundRecord.UserSuppliedValue) Then ' the user has been supplied a value instead of a source field name.
                        columnsGridDataSource.SrcFldName = "(none)"
                        columnsGridDataSource.UserSuppliedValue = foundRecord.UserSuppliedValue
                    Else
                        columnsGridDataSource.SrcFldName = "(none)"
                    End If
                End If
            Else ' no detail records, base the lookup on the display language. Legacy code
                ' The candidate column name is the prefix, a space and the localized display name;
                ' for example, prefix "Ship" and display name "City" match only a source column
                ' named exactly "Ship City".
                sourceColumn = importFieldDefinition.Prefix & " " & uiResourcesImportFields.GetString(CStr(importFieldDefinition.ID))

                If _SourceFields.ContainsKey(sourceColumn) Then
                    columnsGridDataSource.SrcFldName = sourceColumn
                Else
                    columnsGridDataSource.SrcFldName = "(none)"
                    columnsGridDataSource.UserSuppliedValue = ""
                End If
            End If

            _ImportFieldDefinitionsExtended.Add(columnsGridDataSource) ' add extended item to cargo list
        Next

        ' a field that has a source field or a user supplied value makes its related fields not required
        If (ChildDetailRecords IsNot Nothing AndAlso ChildDetailRecords.Count > 0) Then
            ' Rows that have related field IDs and either a source field name or a user value.
            ' "(none)" is not empty, so rows showing "(none)" pass this filter and are checked
            ' again below.
            Dim matchedFields = _ImportFieldDefinitionsExtended.FindAll(Function(o) Not String.IsNullOrEmpty(o.RelatedFieldsIDs) AndAlso (Not String.IsNullOrEmpty(o.SrcFldName) OrElse Not String.IsNullOrEmpty(CStr(o.UserSuppliedValue))))
            For j As Integer = 0 To matchedFields.Count - 1
                Dim d As ImportFieldDefinitionExtendedRecord = matchedFields(j)
                ' The row counts as supplied if it holds a user value or is mapped to a real
                ' column instead of "(none)".
                If d.UserSuppliedValue IsNot Nothing OrElse d.SrcFldName <> "(none)" Then
                    ' The IDs are comma-separated and empty entries are dropped, so "7,9,,"
                    ' releases the rows with IDs 7 and 9 from being required.
                    Dim arr As List(Of String) = d.RelatedFieldsIDs.Split(New String() {","}, StringSplitOptions.RemoveEmptyEntries).ToList()
                    If arr IsNot Nothing AndAlso arr.Count > 0 Then
                        For Each fieldID As String In arr
                            Dim rf As ImportFieldDefinitionExtendedRecord = _ImportFieldDefinitionsExtended.Find(Function(o) o.ID = fieldID)
                            If rf IsNot Nothing Then
                                rf.Required = False
                                rf.Image = Nothing
                            End If
                        Next
                    End If
                End If
            Next
        End If

        ' Deal with the receiver notification fields 
        Dim ReceiverEmailRecord As ImportFieldDefinitionExtendedRecord = _ImportFieldDefinitionsExtended.Where(Function(o) o.ID = ReceiverEmailID).FirstOrDefault()
        ' The receiver email starts as not required, whatever its definition or the related-field
        ' pass set. It becomes required again only if either receiver notification field is mapped
        ' to a real column or has the user value "True".
        If ReceiverEmailRecord IsNot Nothing Then
            ReceiverEmailRecord.Required = False
            ReceiverEmailRecord.Image = Nothing
            ' Find out if we need to set the ReceiverEmail as required.
            Dim NotifyReceiverUponShippingRecord As ImportFieldDefinitionExtendedRecord = _ImportFieldDefinitionsExtended.Where(Function(o) o.ID = NotifyReceiverUponShippingID).FirstOrDefault()
            Dim NotifyReceiverUponReceivingRecord As ImportFieldDefinitionExtendedRecord = _ImportFieldDefinitionsExtended.Where(Function(o) o.ID = NotifyReceiverUponReceivingID).FirstOrDefault()
            ' Each notification field is checked two ways: a column other than "(none)", or an
            ' exact user value of "True"; any other text, such as "true" or "Yes", does not count.
            If (Not String.IsNullOrEmpty(NotifyReceiverUponShippingRecord.SrcFldName) AndAlso NotifyReceiverUponShippingRecord.SrcFldName <> "(none)") OrElse
               (Not String.IsNullOrEmpty(CStr(NotifyReceiverUponShippingRecord.UserSuppliedValue)) AndAlso NotifyReceiverUponShippingRecord.UserSuppliedValue = "True") OrElse
               (Not String.IsNullOrEmpty(NotifyReceiverUponReceivingRecord.SrcFldName) AndAlso NotifyReceiverUponReceivingRecord.SrcFldName <> "(none)") OrElse
               (Not String.IsNullOrEmpty(CStr(NotifyReceiverUponReceivingRecord.UserSuppliedValue)) AndAlso NotifyReceiverUponReceivingRecord.UserSuppliedValue = "True") Then

                ReceiverEmailRecord.Required = True
                ReceiverEmailRecord.Image = My.Resources.Green_Arrow_Right_16_n_p
            End If
        End If

        ' Deal with the Shipper notification fields 
        Dim ShipperEmailRecord As ImportFieldDefinitionExtendedRecord = _ImportFieldDefinitionsExtended.Where(Function(o) o.ID = ShipperEmailID).FirstOrDefault()
        ' The same rule as for the receiver email, applied to the shipper email and the two
        ' shipper notification fields.
        If ShipperEmailRecord IsNot Nothing Then
            ShipperEmailRecord.Required = False
            ShipperEmailRecord.Image = Nothing
            ' Find out if we need to set the ShipperEmail as required.
            Dim NotifyShipperUponShippingRecord As ImportFieldDefinitionExtendedRecord = _ImportFieldDefinitionsExtended.Where(Function(o) o.ID = NotifyShipperUponShippingID).FirstOrDefault()
            Dim NotifyShipperUponReceivingRecord As ImportFieldDefinitionExtendedRecord = _ImportFieldDefinitionsExtended.Where(Function(o) o.ID = NotifyShipperUponReceivingID).FirstOrDefault()
            If (Not String.IsNullOrEmpty(NotifyShipperUponShippingRecord.SrcFldName) AndAlso NotifyShipperUponShippingRecord.SrcFldName <> "(none)") OrElse
               (Not String.IsNullOrEmpty(CStr(NotifyShipperUponShippingRecord.UserSuppliedValue)) AndAlso NotifyShipperUponShippingRecord.UserSuppliedValue = "True") OrElse
               (Not String.IsNullOrEmpty(NotifyShipperUponReceivingRecord.SrcFldName) AndAlso NotifyShipperUponReceivingRecord.SrcFldName <> "(none)") OrElse
               (Not String.IsNullOrEmpty(CStr(NotifyShipperUponReceivingRecord.UserSuppliedValue)) AndAlso NotifyShipperUponReceivingRecord.UserSuppliedValue = "True") Then

                ShipperEmailRecord.Required = True
                ShipperEmailRecord.Image = My.Resources.Green_Arrow_Right_16_n_p
            End If
        End If

    End Sub

#Region "Source fields combo"

    ''' <summary>
    ''' Fills the shared combo-box editor used in the source-field column, with "(none)" first so a
    ''' field can be left unmapped, followed by each source field key in the dictionary's
    ''' enumeration order.
    ''' </summary>
    Private Sub BuildSourceColumnsDropdownList()

        RepositoryItemComboBox1.Items.Clear()
        RepositoryItemComboBox1.Items.Add("(none)")

        For Each item In _SourceFields
            RepositoryItemComboBox1.Items.Add(item.Key)
        Next

        ' The handler is attached on each call, so it sees the edits users make to a field's
        ' source column.
        AddHandler RepositoryItemComboBox1.EditValueChanging, AddressOf Me.Editor_EditValueChanging
    End Sub

#End Region

#Region "Columns grid"

    ''' <summary>
    ''' The order matters: source fields must be loaded before the data source is built, since
    ''' mapping checks _SourceFields, and before the dropdown is filled from them; binding comes
    ''' last so the grid shows the finished list.
    ''' </summary>
    Private Sub SetupColumnsGrid()
        _ImportFieldDefinitions = GetImportFieldsDefinitions()
        GetSourceFields()

        BuildColumnsGridDataSource(_ImportFieldDefinitions)

        BuildSourceColumnsDropdownList()

        BindColumnsGrid()
    End Sub

    Private Sub BindColumnsGrid()
        ' The grid is bound to the list object itself, and RefreshDataSource makes it redraw from
        ' the list's current contents.
        grdColumns.DataSource = _ImportFieldDefinitionsExtended
        grdColumns.RefreshDataSource()

        ' Grouping uses the localized category names taken from resources, so each category
        ' becomes one group of rows.
        grdvColumns.Columns("Category").Group()
    End Sub

#End Region

#End Region

End Class
