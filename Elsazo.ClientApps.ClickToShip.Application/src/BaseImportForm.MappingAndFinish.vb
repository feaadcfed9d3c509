' Handles the column-mapping grid and the finish step of an import wizard. A per-cell editor is
' chosen for each mapping row; a validating handler on the free-text editor keeps related fields'
' mappings and required flags consistent, then rebinds the grid. Grid validation flags missing
' required values and, for scan-to-print, type mismatches. Finish saves the template built from
' the controls and `_ImportFieldDefinitionsExtended`. Template, data-source and DSN handlers share
' `_FullTemplateRecord` and `_ImportPlugin`; a data-source change creates the plugin that later
' DSN validation and data loading use.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.Globalization
Imports System.Text
Imports System.Windows.Forms
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports Elsazo.ClientApps.ClickToShip.Lib.Utilities
Imports Elsazo.ClientApps.ClickToShip.Application.UserExperienceEnhancements
Imports model = Elsazo.ClientApps.ClickToShip.Lib.Models
Imports System.Resources

Partial Public Class BaseImportForm
    Inherits Form

#Region "Methods"

    ''' <summary>
    ''' When a value is typed into the free-text editor of a field that has related fields, compares
    ''' it with the last value recorded for that field. A real value offers to unmap the related
    ''' fields and drop their required flag. An empty value or "(none)" offers to restore the
    ''' required flag on related fields that are required in the base definitions. The two flags
    ''' make each prompt appear only once until the opposite prompt has been accepted.
    ''' </summary>
    Private Sub repReadWriteEdit_Validating(sender As Object, e As CancelEventArgs)

        ' These managers turn numeric category and field IDs into readable names for the lines of
        ' the confirmation message.
        Dim rm As New ResourceManager("Elsazo.ClientApps.ClickToShip.Application.FieldCategories", GetType(My.Resources.FieldCategories).Assembly)
        Dim rmImportFields As New ResourceManager("Elsazo.ClientApps.ClickToShip.Application.ImportFieldsDisplayNames", GetType(My.Resources.ImportFieldsDisplayNames).Assembly)

        ' Uses the grid's focused row rather than the sender, so the editor is assumed to belong
        ' to the focused row.
        Dim record As ImportFieldDefinitionExtendedRecord = CType(grdvColumns.GetFocusedRow(), ImportFieldDefinitionExtendedRecord)

        Dim editBox As TextEdit = CType(sender, TextEdit)

        ' A null edit value stays Nothing, which is kept apart from an empty string below.
        Dim editBoxValue As String = If(editBox.EditValue Is Nothing, Nothing, editBox.EditValue.ToString())

        ' A field with no related IDs needs no cross-field handling, and its value is not recorded
        ' in `_ValidationInformation`.
        If String.IsNullOrEmpty(record.RelatedFieldsIDs) Then
            Exit Sub
        End If
        ' For example "12,15," splits into "12" and "15"; RemoveEmptyEntries drops the empty item
        ' after the trailing comma.
        Dim RelatedFieldsList As List(Of String) = (From s In record.RelatedFieldsIDs.Split(New String() {","}, StringSplitOptions.RemoveEmptyEntries)).ToList

        ' A string made only of commas, such as ",,", yields an empty list and stops here.
        If RelatedFieldsList Is Nothing OrElse RelatedFieldsList.Count = 0 Then
            Exit Sub
        End If

        ' `_ValidationInformation` maps a field ID string to the last value validated. When the
        ' same value arrives again the handler stops, so the dialog does not reappear each time
        ' focus leaves the cell.
        If _ValidationInformation.ContainsKey(record.ID.ToString) Then

            If _ValidationInformation(record.ID.ToString) = editBoxValue Then
                Exit Sub
            End If

            ' The new value is stored before any prompt; a No answer below overwrites it with the
            ' old value.
            _ValidationInformation(record.ID.ToString) = editBoxValue

        Else

            _ValidationInformation.Add(record.ID.ToString, editBoxValue)

        End If

        ' A Nothing value is recorded but raises no prompt, while an empty string goes on to the
        ' "(none)" branch.
        If editBoxValue Is Nothing Then
            Exit Sub
        End If

        ' Only a real value other than "(none)" takes the clearing path.
        If Not String.IsNullOrEmpty(editBoxValue) AndAlso editBoxValue <> "(none)" Then

            'clear related fields then clear the record if needed
            If Not _ShowMessageToClearRelatedFields Then

                ' The message lists each related field by category and display name. IDs not found
                ' in `_ImportFieldDefinitions` are left out, and a non-numeric ID makes the
                ' integer conversion throw.
                Dim sb As New StringBuilder()

                sb.AppendLine(String.Format(ResourcesHelper.ImportWizardRelatedFieldsChangeImpactMessage, record.DisplayName))


                For Each RelatedFieldID As String In RelatedFieldsList
                    Dim relatedField As DataEntities.ImportFieldDefinitionRecord = _ImportFieldDefinitions.Find(Function(f As DataEntities.ImportFieldDefinitionRecord) (f.ID = CType(RelatedFieldID, Integer)))
                    If relatedField IsNot Nothing Then
                        sb.AppendLine(String.Format(" - {0} {1}", rm.GetString(CStr(relatedField.FieldCategoryID)), rmImportFields.GetString(CStr(relatedField.ID))))
                    End If
                Next
                ' The default button is No. On No, e.Cancel stays False so focus can still leave.
                ' The editor reverts to its old value, and the stored value is reset so that
                ' entering the same value later prompts again.
                If MessageBox.Show(Me, sb.ToString(), ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    e.Cancel = False
                    editBox.EditValue = editBox.OldEditValue
                    _ValidationInformation(record.ID.ToString) = CStr(editBox.OldEditValue)
                    Exit Sub
                Else
                    ' Accepting disables this prompt and re-enables the opposite one.
                    _ShowMessageToClearRelatedFields = True
                    _ShowMessageToRequestRelatedFields = False
                    'clear related fields here
                    For i As Integer = 0 To _ImportFieldDefinitionsExtended.Count - 1
                        Dim importField As ImportFieldDefinitionExtendedRecord = _ImportFieldDefinitionsExtended(i)
                        If RelatedFieldsList.Contains(importField.ID.ToString) Then
                            'change required to false if needed
                            If importField.Required Then
                                ' Only rows that were required lose the arrow image and get their
                                ' colour reset to black.
                                importField.Required = False
                                importField.Image = Nothing
                                importField.BackGroundColor = System.Drawing.Color.Black
                            End If

                            ' Every related row is unmapped and loses its value, whether or not it
                            ' was required.
                            importField.SrcFldName = "(none)"
                            importField.UserSuppliedValue = Nothing
                        End If

                    Next

                End If

            End If

        Else
            'ask users if they want to set all related fields mappings to none not nothing maybe back to green arrow here.
            If Not _ShowMessageToRequestRelatedFields Then
                ' Only related fields whose base definition is required are listed, because only
                ' those are restored below.
                Dim sb As New StringBuilder()
                sb.AppendLine(String.Format(ResourcesHelper.ImportWizardRelatedFieldsChangetoNoneImpactMessage, record.DisplayName))

                For Each RelatedFieldID As String In RelatedFieldsList
                    Dim relatedField As DataEntities.ImportFieldDefinitionRecord = _ImportFieldDefinitions.Find(Function(f As DataEntities.ImportFieldDefinitionRecord) (f.ID = CType(RelatedFieldID, Integer)))
                    If relatedField IsNot Nothing AndAlso relatedField.Required Then
                        sb.AppendLine(String.Format(" - {0} {1}", rm.GetString(CStr(relatedField.FieldCategoryID)), rmImportFields.GetString(CStr(relatedField.ID))))
                    End If
                Next
                If MessageBox.Show(Me, sb.ToString(), ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    e.Cancel = False
                    editBox.EditValue = editBox.OldEditValue
                    _ValidationInformation(record.ID.ToString) = CStr(editBox.OldEditValue)
                    Exit Sub
                Else
                    _ShowMessageToClearRelatedFields = False
                    _ShowMessageToRequestRelatedFields = True
                    For i As Integer = 0 To _ImportFieldDefinitionsExtended.Count - 1
                        Dim importField As ImportFieldDefinitionExtendedRecord = _ImportFieldDefinitionsExtended(i)
                        ' Required status is read from the base definitions, not the extended row,
                        ' because the clearing branch may have set the row's Required to False.
                        If RelatedFieldsList.Contains(importField.ID.ToString) AndAlso _ImportFieldDefinitions.Find(Function(f As DataEntities.ImportFieldDefinitionRecord) (f.ID = importField.ID)).Required Then
                            importField.Required = True
                            ' Unlike the clearing branch, this step leaves the row's colour as it
                            ' is.
                            importField.Image = My.Resources.Green_Arrow_Right_16_n_p
                        End If
                    Next
                End If
            End If


        End If
        'update the datasource.

        Me.BindColumnsGrid()

    End Sub
    ''' <summary>
    ''' Chooses the editor for each cell as editing starts, keyed on the column's visible position,
    ''' so reordering or hiding columns changes which column gets which editor.
    ''' </summary>
    Private Sub grdvColumns_CustomRowCellEditForEditing(sender As Object, e As CustomRowCellEditEventArgs) Handles grdvColumns.CustomRowCellEditForEditing

        Dim gridView As GridView = grdvColumns

        Dim record As ImportFieldDefinitionExtendedRecord = CType(gridView.GetRow(e.RowHandle), ImportFieldDefinitionExtendedRecord)

        ' Removing the handler before adding it keeps exactly one subscription even though this
        ' event fires for every cell edit. The wiring runs before the null-row check, so the
        ' handler is attached in every case.
        repReadWriteEdit.ValidateOnEnterKey = False
        RemoveHandler repReadWriteEdit.Validating, AddressOf repReadWriteEdit_Validating
        AddHandler repReadWriteEdit.Validating, AddressOf repReadWriteEdit_Validating

        If record Is Nothing Then
            Exit Sub
        End If

        Select Case e.Column.VisibleIndex
            ' The column at visible position 2 always gets the combo box used to pick the source
            ' field.
            Case 2
                'template field display name.
                e.RepositoryItem = RepositoryItemComboBox1
            ' The value column at visible position 3 gets an editable editor only while the row is
            ' unmapped ("(none)").
            Case 3
                If record.SrcFldName = "(none)" Then
                    Select Case record.EditorType
                        Case Enums.EditorTypeEnum.ReadWriteString
                            ' For these three editor types, an editor that is already assigned is
                            ' left in place instead of being set again.
                            If e.RepositoryItem Is repReadWriteEdit Then Exit Sub
                            e.RepositoryItem = repReadWriteEdit
                            Exit Sub
                        Case Enums.EditorTypeEnum.Country
                            If e.RepositoryItem Is repCountryList Then Exit Sub
                            e.RepositoryItem = repCountryList
                            Exit Sub
                        Case Enums.EditorTypeEnum.Date
                            If e.RepositoryItem Is repDateEdit Then Exit Sub
                            e.RepositoryItem = repDateEdit
                            Exit Sub
                        Case Enums.EditorTypeEnum.Currency
                            e.RepositoryItem = repCurrencyList
                            Exit Sub
                        Case Enums.EditorTypeEnum.WeightUnit
                            e.RepositoryItem = repWeightUnit
                            Exit Sub
                        Case Enums.EditorTypeEnum.VolumeUnit
                            e.RepositoryItem = repVolumeUnit
                            Exit Sub
                        Case Enums.EditorTypeEnum.Product
                            e.RepositoryItem = repProduct
                            Exit Sub
                        Case Enums.EditorTypeEnum.Numeric
                            e.RepositoryItem = repNumeric
                            Exit Sub
                        Case Enums.EditorTypeEnum.AccountRegistration
                            e.RepositoryItem = repAccounts
                            Exit Sub
                        Case Enums.EditorTypeEnum.CheckBox
                            e.RepositoryItem = repCheckBox
                            Exit Sub
                        Case Enums.EditorTypeEnum.ExporterType
                            e.RepositoryItem = repExporterType
                            Exit Sub
                        ' An editor type with no case of its own gets the required editor when the
                        ' row is required, and the free-text editor otherwise.
                        Case Else
                            If record.Required Then
                                e.RepositoryItem = repRequired
                                Exit Sub
                            End If
                            e.RepositoryItem = repReadWriteEdit
                            Exit Sub
                    End Select
                Else
                    ' A mapped row has its value cell cleared and made read-only, so a field
                    ' cannot carry both a source mapping and a user-supplied value.
                    gridView.SetRowCellValue(e.RowHandle, e.Column, Nothing)
                    e.RepositoryItem = repReadOnlyEdit
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Checks the whole grid before the wizard moves on. A required row that is unmapped and has no
    ''' value turns green. In scan-to-print mode, a mapped row with no user value whose data type
    ''' differs from its source field's type turns red. Both messages are joined, and the cancel
    ''' keeps focus in the grid.
    ''' </summary>
    Private Sub grdColumns_Validating(sender As Object, e As CancelEventArgs) Handles grdColumns.Validating
        'checks for mapped source fiels types = template type

        Dim records As List(Of ImportFieldDefinitionExtendedRecord) = CType(grdColumns.DataSource, List(Of ImportFieldDefinitionExtendedRecord))
        Dim errorMessage As String = String.Empty
        Dim requiredMissing = False
        Dim typeMismatch = False
        For Each record As ImportFieldDefinitionExtendedRecord In records
            If record.Required AndAlso (record.SrcFldName.Equals("(none)")) AndAlso ((record.UserSuppliedValue Is Nothing) Or (record.UserSuppliedValue = String.Empty)) Then
                requiredMissing = True
                record.BackGroundColor = Drawing.Color.Green
            End If

            ' The "(none)" test here trims and lowercases, unlike the exact comparison above. The
            ' types are compared in upper case, so "text" matches "TEXT".
            If _ScanToPrint AndAlso ((Not record.SrcFldName.Trim.ToLower = "(none)") And String.IsNullOrEmpty(record.UserSuppliedValue)) AndAlso record.DataType.ToUpper <> _SourceFields.Item(record.SrcFldName).ToUpper Then
                'check for data types matches.
                typeMismatch = True
                record.BackGroundColor = Drawing.Color.Red
            End If

        Next

        If requiredMissing Then
            errorMessage &= ResourcesHelper.RequiedFieldValuesMissingMessage & vbCrLf
        End If

        If typeMismatch Then
            errorMessage &= ResourcesHelper.DataTypesMismatchMessage
        End If

        ' The data source is re-set and refreshed only on error, so the new colours are drawn
        ' through RowStyle.
        If Not String.IsNullOrEmpty(errorMessage) Then
            grdColumns.DataSource = records
            grdColumns.RefreshDataSource()
            ValidationProvider1.SetError(CType(sender, Control), errorMessage)
            e.Cancel = True
        End If

    End Sub
    ''' <summary>
    ''' Paints each row's text, not its background, in the colour stored in BackGroundColor, and
    ''' uses black when no record is found.
    ''' </summary>
    Private Sub grdvColumns_RowStyle(sender As Object, e As RowStyleEventArgs) Handles grdvColumns.RowStyle
        'you need the row index to change row's images not color
        Dim record As ImportFieldDefinitionExtendedRecord = CType(CType(sender, GridView).GetRow(e.RowHandle), ImportFieldDefinitionExtendedRecord)
        If record IsNot Nothing AndAlso Not IsNothing(record.BackGroundColor) Then
            e.Appearance.ForeColor = record.BackGroundColor
        Else
            e.Appearance.ForeColor = Drawing.Color.Black
        End If
    End Sub
    Private Sub wzImport_FinishClick(sender As Object, e As EventArgs) Handles wzImport.FinishClick
        ' A template is saved only when the save-as-template box is checked; otherwise Finish
        ' stores nothing here.
        If chkbTemplate.Checked Then

            ' The template held in `_FullTemplateRecord` is changed in place, so the form's loaded
            ' template reflects these values after Finish.
            Dim template As TemplateRecord = _FullTemplateRecord.Template
            Dim conditions As New List(Of TemplateConditionRecord)()
            Dim details As New List(Of TemplateDetailRecord)()
            template.DataSourceType = CType(lstDataSources.SelectedValue, Integer)
            template.DelimiterCharacter = txtDelimiter.Text
            template.EscapeCharacter = txtEscape.Text
            ' FileName holds the file path, the SQL server name or the ODBC DSN, depending on the
            ' plugin type. Any other plugin type leaves FileName as it was.
            Select Case _ImportPlugin.PluginType
                Case Enums.ImportPluginTypeEnum.File
                    template.FileName = txtFilePath.Text.Trim()
                Case Enums.ImportPluginTypeEnum.SQL
                    template.FileName = txtServerName.Text.Trim()
                Case Enums.ImportPluginTypeEnum.ODBC
                    template.FileName = CType(cmbDataSources.SelectedItem, String)
            End Select

            template.HasHeader = chkHasHeaders.Checked
            template.ImportType = _ImportType
            template.QualifierCharacter = txtQualifier.Text
            template.SourceTableName = CType(lstTables.SelectedItem, String)
            template.Name = txtTemplateName.Text.Trim
            template.IsScanToPrint = _ScanToPrint

            ' Builds one detail record per mapping row, in grid-list order, copying its mapping,
            ' user value, related IDs and validator/mapper settings.
            For Each r As ImportFieldDefinitionExtendedRecord In _ImportFieldDefinitionsExtended
                Dim temp As New DataEntities.TemplateDetailRecord()
                temp.FieldName = r.FieldName
                temp.FieldID = r.ID
                temp.FieldCategoryID = r.FieldCategoryID
                temp.SourceFieldName = r.SrcFldName
                temp.UserSuppliedValue = CType(r.UserSuppliedValue, String)
                temp.RelatedFieldsIDs = r.RelatedFieldsIDs
                temp.PerformValidationLogicBeforeImporting = r.PerformValidationLogicBeforeImporting
                temp.ValidatorClassName = r.ValidatorClassName
                temp.HasSpecialDataMappingLogic = r.HasSpecialDataMappingLogic
                temp.DataMapperClassName = r.DataMapperClassName
                temp.DisplayName = r.DisplayName
                temp.FieldID = r.ID
                temp.FieldCategoryID = r.FieldCategoryID
                details.Add(temp)
            Next

            ' With nothing selected, an empty conditions list is saved.
            If (lstConditions.SelectedIndices.Count > 0) Then
                For Each i As Integer In lstConditions.SelectedIndices
                    Dim temp As New TemplateConditionRecord()
                    temp.FieldName = _lstConditions.Items(i).ToString()
                    ' Each condition's data type is looked up in `_SourceFields` by the list
                    ' item's text.
                    temp.DataType = _SourceFields(_lstConditions.Items(i).ToString())
                    conditions.Add(temp)
                Next
            End If

            'save template
            Services.ImportingService.SaveTemplate(template, details, conditions)

        End If
    End Sub

    ''' <summary>
    ''' Applies only in scan-to-print mode: at least one condition must be selected, and each must
    ''' be of source type TEXT or NUMBER, compared exactly in upper case. Validation stops at the
    ''' first field that breaks the rule.
    ''' </summary>
    Private Sub lstConditions_Validating(sender As Object, e As CancelEventArgs) Handles lstConditions.Validating
        'validator for conditions only if this a a print scan conditions are only text or number.
        If _ScanToPrint Then
            If lstConditions.SelectedItems.Count = 0 Then
                ValidationProvider1.SetError(CType(sender, Control), ResourcesHelper.AtLeastOneConditionMessage)
                e.Cancel = True
                Exit Sub
            End If

            For Each fieldName As String In lstConditions.SelectedItems
                If Not _SourceFields(fieldName) = "TEXT" AndAlso Not _SourceFields(fieldName) = "NUMBER" Then

                    ValidationProvider1.SetError(CType(sender, Control), ResourcesHelper.TextOrNumberConditionsOnlyMessage)
                    e.Cancel = True
                    Exit Sub
                End If

            Next

        End If

    End Sub

    ''' <summary>
    ''' Loads the selected table through the current plugin in a dialog. The dialog's table is
    ''' stored in `_ImportDataTable` whether or not loading succeeded; only the return value tells
    ''' the caller the outcome.
    ''' </summary>
    Private Function GetDataTable() As Boolean

        Using frm As New frmLoadDataCallDialog(Me, _ImportPlugin, CType(lstTables.SelectedItem, String))
            Dim success As Boolean = frm.Execute(True, False)
            _ImportDataTable = frm.ImportDataTable
            Return success
        End Using
    End Function

    ''' <summary>
    ''' The base body has no statements, so it returns False and leaves ImportResultRecords as
    ''' passed. Forms that derive from this one supply the actual import.
    ''' </summary>
    Protected Overridable Function DoImport(ByVal DataTable As Data.DataTable, ByVal ImportFieldDefinitionExtendedRecords As List(Of ImportFieldDefinitionExtendedRecord), ByVal BatchName As String, ByRef ImportResultRecords As List(Of ImportResultRecord)) As Boolean
    End Function

    ''' <summary>
    ''' The Delete key in the template list deletes the selected template.
    ''' </summary>
    Private Sub lstTemplates_KeyDown(sender As Object, e As KeyEventArgs) Handles lstTemplates.KeyDown
        'delete template.
        If e.KeyCode = Keys.Delete Then
            DeleteTemplate()
        End If
    End Sub

    ''' <summary>
    ''' Loads the chosen template from the service, using the entry of `_Templates` at the same
    ''' index, so both lists must stay in the same order. Nothing happens until `_LoadingDone` is
    ''' set, which keeps the initial filling of the list from calling the service.
    ''' </summary>
    Private Sub lstTemplates_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstTemplates.SelectedIndexChanged
        If lstTemplates.SelectedIndex <> -1 Then

            If _LoadingDone Then
                Cursor.Current = Cursors.WaitCursor
                _FullTemplateRecord = Services.ImportingService.GetTemplate(_Templates(lstTemplates.SelectedIndex).ID)
                txtFilePath.Text = _FullTemplateRecord.Template.FileName
                txtDelimiter.Text = _FullTemplateRecord.Template.DelimiterCharacter
                txtEscape.Text = _FullTemplateRecord.Template.EscapeCharacter
                txtQualifier.Text = _FullTemplateRecord.Template.QualifierCharacter
                chkHasHeaders.Checked = _FullTemplateRecord.Template.HasHeader
                lstDataSources.SelectedValue = _FullTemplateRecord.Template.DataSourceType
                txtTemplateName.Text = _FullTemplateRecord.Template.Name
                Cursor.Current = Cursors.Default
            End If

        End If
    End Sub

    ''' <summary>
    ''' Creates the import plugin for the newly picked data source from its class name. If the
    ''' current template already has a data source (a nonzero type) that differs from the new one,
    ''' the user is asked. Yes discards the template for an empty one; No cancels the change and
    ''' recreates the plugin of the last accepted source.
    ''' </summary>
    Private Sub lstDataSources_SelectedIndexChanging(sender As Object, e As CancelEventArgs) Handles lstDataSources.SelectedIndexChanging
        'check template changes.
        If lstDataSources.SelectedIndex <> -1 AndAlso _LoadingDone Then


            _SelectedPlugin = _Plugins(lstDataSources.SelectedIndex)
            ''load and instantiate plugin
            Dim pluginType As Type = System.Type.GetType(_Plugins(lstDataSources.SelectedIndex).ClassName)
            ' Type.GetType returns Nothing for a class name it cannot resolve, and CreateInstance
            ' then throws.
            _ImportPlugin = CType(Activator.CreateInstance(pluginType), IImportPlugin)

            If Not _FullTemplateRecord.Template.DataSourceType = 0 AndAlso Not _FullTemplateRecord.Template.DataSourceType = Convert.ToInt32(lstDataSources.SelectedValue) Then

                If MessageBox.Show(Me, ResourcesHelper.DataSourceChangeMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    _FullTemplateRecord.Template = New TemplateRecord()
                    _FullTemplateRecord.Conditions = New List(Of TemplateConditionRecord)()
                    _FullTemplateRecord.Details = New List(Of TemplateDetailRecord)()
                Else
                    e.Cancel = True
                    _SelectedPlugin = _Plugins(CInt(lstDataSources.LastAcceptedSelectedIndex))
                    ''load and instantiate plugin
                    Dim t As Type = System.Type.GetType(_Plugins(CInt(lstDataSources.LastAcceptedSelectedIndex)).ClassName)
                    _ImportPlugin = CType(Activator.CreateInstance(t), IImportPlugin)

                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Only for ODBC plugins whose template already names a different DSN: Yes discards the saved
    ''' conditions and details but keeps the template itself, and No cancels the change.
    ''' </summary>
    Private Sub cmbDataSources_SelectedIndexChanging(sender As Object, e As CancelEventArgs) Handles cmbDataSources.SelectedIndexChanging
        If cmbDataSources.SelectedIndex <> -1 AndAlso _ImportPlugin.PluginType = Enums.ImportPluginTypeEnum.ODBC AndAlso Not String.IsNullOrEmpty(_FullTemplateRecord.Template.FileName) AndAlso _FullTemplateRecord.Template.FileName <> cmbDataSources.SelectedItem Then
            If MessageBox.Show(Me, ResourcesHelper.ODBCDataSourceChangeMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                _FullTemplateRecord.Conditions = New List(Of TemplateConditionRecord)()
                _FullTemplateRecord.Details = New List(Of TemplateDetailRecord)()
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Requires a DSN to be selected, passes it to the plugin and tests the connection. The error
    ''' is cleared only when the test succeeds, and a failure keeps focus on the list.
    ''' </summary>
    Private Sub cmbDataSources_Validating(sender As Object, e As CancelEventArgs) Handles cmbDataSources.Validating

        If cmbDataSources.SelectedIndex = -1 Then
            ValidationProvider1.SetError(CType(sender, Control), ResourcesHelper.RequiredToBeSelectedMessage)
            e.Cancel = True

        Else
            _ImportPlugin.SetProperty("DSN", If(cmbDataSources.SelectedIndex <> -1, cmbDataSources.Text, String.Empty))

            If Not _ImportPlugin.TestConnection() Then
                ValidationProvider1.SetError(CType(sender, Control), ResourcesHelper.DSNErrorMessage)
                e.Cancel = True
            Else
                ValidationProvider1.SetError(CType(sender, Control), String.Empty)
                e.Cancel = False
            End If
        End If

    End Sub

#End Region

End Class
