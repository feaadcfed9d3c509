' Drives a multi-page import wizard: each time the page is about to change, the handler resets the
' input controls, then sets up or reads them according to the page being entered and the direction
' of travel. The plugin's comma-separated RequiredProperties decide which property groups and
' validators the delimiters page shows. The values entered there are written both into the import
' plugin and into _FullTemplateRecord.Template before the table list is loaded. Pages that do not
' apply are skipped by replacing e.Page and calling the handler again, so the substituted page's
' setup still runs. With _ScanToPrint set, the flow picks a fixed plugin, collects condition
' fields and builds a template summary; otherwise it loads data, builds an import summary and runs
' DoImport on the final page.
#Region " Imports "

Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Enums
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports DevExpress.XtraGrid.Columns
Imports Z.ExtensionMethods

#End Region

Partial Public Class BaseImportForm
    Inherits System.Windows.Forms.Form

#Region " Members "

#Region " Privates "

#End Region

#Region " Controls "

#End Region

#End Region

#Region " Methods "

    ''' <summary>
    ''' Runs before the wizard switches pages; e.Page is the page being entered and may be
    ''' reassigned to redirect. Recursive calls re-enter with the same sender and args, so both the
    ''' reset at the top and the target page's case run again.
    ''' </summary>
    Private Sub wzImport_SelectedPageChanging(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageChangingEventArgs) Handles wzImport.SelectedPageChanging

        ' Resource manager for this form, used to fetch localized labels for summary rows; the
        ' "BatchName" label also serves as the lookup key on the final page.
        Dim lc As New ComponentModel.ComponentResourceManager(GetType(BaseImportForm))
        ' Every page change starts from a locked state, with all inputs disabled and all property
        ' groups hidden, so only what the entered page's case turns back on can be used.
        btnBrowse.Enabled = False
        txtFilePath.Enabled = False
        chkHasHeaders.Enabled = False
        txtDelimiter.Enabled = False
        txtQualifier.Enabled = False
        txtEscape.Enabled = False
        txtServerName.Enabled = False

        gcFileProperties.Visible = False
        gcServerProperties.Visible = False
        gcDataSourceProperties.Visible = False

        ' Detach every validator before any case can attach it again. The delimiters page adds
        ' handlers on each visit, so without this reset the same validator would run once per
        ' visit. Removing a handler that is not attached does nothing.
        RemoveHandler txtFilePath.Validating, AddressOf ValidationProvider1.RequireToBeFilled
        RemoveHandler txtFilePath.Validating, AddressOf ValidationProvider1.RequireFileExists
        RemoveHandler txtDelimiter.Validating, AddressOf ValidationProvider1.RequireToBeFilled
        RemoveHandler txtServerName.Validating, AddressOf txtServerName_Validating
        RemoveHandler cmbDataSources.Validating, AddressOf cmbDataSources_Validating

        Select Case e.Direction
            Case DevExpress.XtraWizard.Direction.Forward
                Select Case e.Page.Name
                    Case wpSourceType.Name

                        ' Scan-to-print skips the source choice: the plugin with ID 5 is selected
                        ' and its value is stored as the template's data source type, then the
                        ' handler moves straight on to the delimiters page.
                        If _ScanToPrint = True Then

                            lstDataSources.SelectedItem = _Plugins.Find(Function(ByVal Record) Record.ID = 5)
                            _FullTemplateRecord.Template.DataSourceType = CInt(lstDataSources.SelectedValue)

                            e.Page = wpDelimiters
                            ' Re-entering with the new page runs the wpDelimiters case below,
                            ' which sets up the controls for the chosen plugin.
                            wzImport_SelectedPageChanging(sender, e)
                        End If


                    Case wpDelimiters.Name
                        ' RequiredProperties is split on commas and each token is matched by
                        ' substring, so a value such as "FilePath, Delimiter" enables both the
                        ' file group and the delimiter controls. An empty value means the page has
                        ' nothing to ask, so it is skipped.
                        If Not String.IsNullOrEmpty(_SelectedPlugin.RequiredProperties) Then
                            Dim Tokens As String() = _SelectedPlugin.RequiredProperties.Split(","c)
                            For Each Token As String In Tokens
                                ' File input must be filled and must point to an existing file. A
                                ' saved path from the template is restored only for file plugins,
                                ' because FileName is shared with server and DSN values.
                                If Token.Contains("FilePath") Then
                                    AddHandler txtFilePath.Validating, AddressOf ValidationProvider1.RequireToBeFilled
                                    AddHandler txtFilePath.Validating, AddressOf ValidationProvider1.RequireFileExists
                                    gcFileProperties.Visible = True

                                    btnBrowse.Enabled = True
                                    txtFilePath.Enabled = True
                                    If _ImportPlugin.PluginType = ImportPluginTypeEnum.File AndAlso Not String.IsNullOrEmpty(_FullTemplateRecord.Template.FileName) Then
                                        txtFilePath.Text = _FullTemplateRecord.Template.FileName
                                    End If
                                End If

                                ' Delimiter settings have no group of their own to show. The
                                ' controls are enabled and, for file plugins, prefilled from the
                                ' template where the saved values are non-empty; HasHeader is
                                ' copied whatever its value.
                                If Token.Contains("Delimiter") Then
                                    AddHandler txtDelimiter.Validating, AddressOf ValidationProvider1.RequireToBeFilled

                                    chkHasHeaders.Enabled = True
                                    txtDelimiter.Enabled = True
                                    txtQualifier.Enabled = True
                                    txtEscape.Enabled = True

                                    If _ImportPlugin.PluginType = ImportPluginTypeEnum.File Then
                                        If Not String.IsNullOrEmpty(_FullTemplateRecord.Template.DelimiterCharacter) Then
                                            txtDelimiter.Text = _FullTemplateRecord.Template.DelimiterCharacter
                                        End If
                                        If Not String.IsNullOrEmpty(_FullTemplateRecord.Template.QualifierCharacter) Then
                                            txtQualifier.Text = _FullTemplateRecord.Template.QualifierCharacter
                                        End If
                                        If Not String.IsNullOrEmpty(_FullTemplateRecord.Template.EscapeCharacter) Then
                                            txtEscape.Text = _FullTemplateRecord.Template.EscapeCharacter
                                        End If
                                        chkHasHeaders.Checked = _FullTemplateRecord.Template.HasHeader
                                    End If


                                End If

                                ' SQL sources reuse Template.FileName to hold the server name, so
                                ' it is restored here only for SQL plugins.
                                If Token.Contains("Server Name") Then
                                    AddHandler txtServerName.Validating, AddressOf txtServerName_Validating
                                    gcServerProperties.Visible = True
                                    txtServerName.Enabled = True

                                    If _ImportPlugin.PluginType = ImportPluginTypeEnum.SQL AndAlso Not String.IsNullOrEmpty(_FullTemplateRecord.Template.FileName) Then
                                        txtServerName.Text = _FullTemplateRecord.Template.FileName
                                    End If
                                End If

                                ' The DSN list is rebuilt from the plugin on each visit, and
                                ' clearing it first keeps entries from being appended twice. A
                                ' saved name is reselected only for ODBC plugins.
                                If Token.Contains("Data Source Name") Then

                                    AddHandler cmbDataSources.Validating, AddressOf cmbDataSources_Validating

                                    cmbDataSources.Items.Clear()

                                    cmbDataSources.Items.AddRange(_ImportPlugin.GetDataSources)

                                    gcDataSourceProperties.Visible = True

                                    If _ImportPlugin.PluginType = ImportPluginTypeEnum.ODBC AndAlso Not String.IsNullOrEmpty(_FullTemplateRecord.Template.FileName) Then
                                        cmbDataSources.SelectedItem = _FullTemplateRecord.Template.FileName
                                    End If
                                End If

                            Next
                        Else
                            ' With no required properties, jump to the sheet selection page, whose
                            ' case hands the current control values to the plugin.
                            e.Page = wpSheetSelection
                            wzImport_SelectedPageChanging(sender, e)
                        End If

                    Case wpSheetSelection.Name

                        ' Leaving the delimiters page forward: the entered values are pushed into
                        ' the plugin before GetTablesList is called below.
                        _ImportPlugin.SetProperty("FilePath", txtFilePath.Text.Trim)
                        _ImportPlugin.SetProperty("HasHeaders", chkHasHeaders.Checked)
                        _ImportPlugin.SetProperty("Delimiter", txtDelimiter.Text.Trim)
                        _ImportPlugin.SetProperty("Qualifier", txtQualifier.Text.Trim)
                        ' DSN is sent only when an item is actually selected in the list;
                        ' otherwise an empty string is passed.
                        _ImportPlugin.SetProperty("DSN", If(cmbDataSources.SelectedIndex <> -1, cmbDataSources.Text, String.Empty))


                        ' The same values are copied into the template record so they can be
                        ' restored when the wizard returns to the delimiters page.
                        _FullTemplateRecord.Template.DataSourceType = CInt(lstDataSources.SelectedValue)
                        _FullTemplateRecord.Template.DelimiterCharacter = txtDelimiter.Text
                        _FullTemplateRecord.Template.EscapeCharacter = txtEscape.Text

                        ' Template.FileName holds whichever locator the plugin type uses: the file
                        ' path for File, the server name for SQL, the selected DSN for ODBC. Other
                        ' plugin types leave it unchanged.
                        Select Case _ImportPlugin.PluginType
                            Case ImportPluginTypeEnum.File
                                _FullTemplateRecord.Template.FileName = txtFilePath.Text.Trim
                            Case ImportPluginTypeEnum.SQL
                                _FullTemplateRecord.Template.FileName = txtServerName.Text.Trim
                            Case ImportPluginTypeEnum.ODBC
                                _FullTemplateRecord.Template.FileName = CStr(cmbDataSources.SelectedItem)
                        End Select

                        _FullTemplateRecord.Template.HasHeader = chkHasHeaders.Checked
                        _FullTemplateRecord.Template.ImportType = _ImportType
                        _FullTemplateRecord.Template.QualifierCharacter = txtQualifier.Text


                        ' The selection is cleared first, so a table is preselected only when the
                        ' template names one; otherwise the user must pick.
                        lstTables.Items.Clear()
                        lstTables.Items.AddRange(_ImportPlugin.GetTablesList)

                        lstTables.SelectedIndex = -1


                        If Not String.IsNullOrEmpty(_FullTemplateRecord.Template.SourceTableName) Then
                            lstTables.SelectedItem = _FullTemplateRecord.Template.SourceTableName
                        End If


                    Case wpMappingGrid.Name
                        ' The chosen table is saved to the template before SetupColumnsGrid builds
                        ' the mapping grid.
                        _FullTemplateRecord.Template.SourceTableName = CStr(lstTables.SelectedItem)
                        SetupColumnsGrid()


                    Case wpConditions.Name
                        ' Conditions are collected only in scan-to-print mode; otherwise the page
                        ' is skipped and the summary setup runs instead.
                        If Not _ScanToPrint Then
                            e.Page = wpSummary
                            wzImport_SelectedPageChanging(sender, e)
                            Exit Select
                        End If

                        ' The list is filled in _SourceFields order, so a running index over the
                        ' same dictionary gives each key's list position. Example: for fields A,
                        ' B, C with a saved condition on B, index 1 is selected.
                        lstConditions.Items.Clear()

                        For Each Column As KeyValuePair(Of String, String) In _SourceFields
                            lstConditions.Items.Add(Column.Key)
                        Next
                        lstConditions.SelectedIndex = -1

                        ' Saved conditions are matched to fields by FieldName; a field with no
                        ' matching condition stays unselected.
                        If _FullTemplateRecord.Conditions IsNot Nothing AndAlso _FullTemplateRecord.Conditions.Count > 0 Then
                            Dim Index As Integer = 0
                            For Each Column As KeyValuePair(Of String, String) In _SourceFields
                                Dim Selected As Boolean = False
                                For Each Rec As TemplateConditionRecord In _FullTemplateRecord.Conditions
                                    If Rec.FieldName = Column.Key Then
                                        Selected = True
                                        Exit For
                                    End If
                                Next
                                If Selected Then
                                    lstConditions.SetSelected(Index, True)
                                End If
                                Index += 1
                            Next
                        End If


                    Case wpSummary.Name
                        ' The summary list is rebuilt from scratch each time the page is entered.
                        _ImportSummaryFields.Clear()
                        If Not _ScanToPrint Then

                            ' If the data table cannot be loaded, the wizard is sent back to the
                            ' mapping grid, and the recursive call runs that page's setup again,
                            ' including SetupColumnsGrid.
                            If Not GetDataTable() Then
                                e.Page = wpMappingGrid
                                wzImport_SelectedPageChanging(sender, e)
                                Exit Select
                            End If

                            _ImportSummaryFields.Add(New ImportSummary(lc.GetString("DataSource"), lstDataSources.SelectedItem.Name))
                            _ImportSummaryFields.Add(New ImportSummary(lc.GetString("FileName"), txtFilePath.Text.Trim))
                            _ImportSummaryFields.Add(New ImportSummary(lc.GetString("TableName"), lstTables.SelectedItem))
                            _ImportSummaryFields.Add(New ImportSummary(lc.GetString("NumberOfRows"), _ImportDataTable.Rows.Count.ToString))
                            ' The batch name is the current date and time as text; the final page
                            ' finds this row by its localized label and passes the value to
                            ' DoImport.
                            _ImportSummaryFields.Add(New ImportSummary(lc.GetString("BatchName"), Date.Now.ToString))

                            ' Outside scan-to-print, saving as a template is optional: the
                            ' checkbox starts unchecked and enabled, with the name field disabled.
                            chkbTemplate.Checked = False
                            chkbTemplate.Enabled = True
                            txtTemplateName.Enabled = False

                        Else
                            Dim vConditions As New Text.StringBuilder

                            ' Conditions are replaced rather than merged: the list is created if
                            ' missing or cleared, then refilled from the current selection.
                            If _FullTemplateRecord.Conditions Is Nothing Then
                                _FullTemplateRecord.Conditions = New List(Of TemplateConditionRecord)
                            Else
                                _FullTemplateRecord.Conditions.Clear()
                            End If

                            If lstConditions.SelectedItems.Count > 0 Then

                                For Each Value As String In lstConditions.SelectedItems
                                    ' Each name is followed by ", "; Trim and TrimEnd(","c) below
                                    ' remove the tail, so "A, B, " becomes "A, B".
                                    vConditions.Append(Value & ", ")
                                    _FullTemplateRecord.Conditions.Add(New DataEntities.TemplateConditionRecord With {.FieldName = Value})
                                Next

                            End If


                            _ImportSummaryFields.Add(New ImportSummary(lc.GetString("DataSource"), lstDataSources.SelectedItem.Name))
                            _ImportSummaryFields.Add(New ImportSummary(lc.GetString("FileName"), txtFilePath.Text.Trim))
                            _ImportSummaryFields.Add(New ImportSummary(lc.GetString("TableName"), lstTables.SelectedItem))
                            _ImportSummaryFields.Add(New ImportSummary(lc.GetString("Conditions"), vConditions.ToString.Trim.TrimEnd(","c)))

                            ' In scan-to-print mode the template option is forced on and locked.
                            chkbTemplate.Checked = True
                            chkbTemplate.Enabled = False

                        End If


                        ' Binding and then refreshing makes the grid redraw the rebuilt list,
                        ' which is the same list instance on every visit.
                        grdSummary.DataSource = _ImportSummaryFields
                        grdSummary.RefreshDataSource()

                    Case wpFinal.Name
                        If Not _ScanToPrint Then

                            ' The batch name is read back from the summary row stored under the
                            ' localized "BatchName" label.
                            Dim OrderNoField As ImportSummary = _ImportSummaryFields.Find(Function(ByVal Summary As ImportSummary) Summary.SettingName = lc.GetString("BatchName"))
                            Dim vImportResult As New List(Of ImportResultRecord)
                            ' vImportResult is filled by DoImport, and the result grid is
                            ' populated only when DoImport returns True.
                            If DoImport(_ImportDataTable, _ImportFieldDefinitionsExtended, OrderNoField.SettingValue.ToString, vImportResult) Then
                                Dim vSummary As New List(Of ImportResultSummary)
                                For Each Record As ImportResultRecord In vImportResult
                                    ' Result codes map to text: Success and Warning keep their
                                    ' names, and any other result is shown as "Error".
                                    vSummary.Add(New ImportResultSummary() With {.RowNumber = Record.RowNumber, .ResultDescription = If(Record.Result = Enums.OperationResultEnum.Success, "Success", If(Record.Result = Enums.OperationResultEnum.Warning, "Warning", "Error")),
                                                                                 .ErrorDescription = Record.ErrorDescription})
                                Next

                                ' When _Waybills holds entries, a city correction dialog is shown.
                                ' If it returns OK, rows whose error text contains "INVALID CITY
                                ' NAME" or "INVALIDCITYNAME" are shown as successful with the
                                ' error cleared; ToUpper makes the match ignore case.
                                If Not _Waybills Is Nothing AndAlso _Waybills.Count > 0 Then
                                    Using frm As New frmCitiesCorrection
                                        frm.Waybills = _Waybills
                                        If frm.ShowDialog(Me) = DialogResult.OK Then
                                            For Index As Integer = 0 To vSummary.Count - 1
                                                If Not String.IsNullOrEmpty(vSummary(Index).ErrorDescription) Then
                                                    If (vSummary(Index).ErrorDescription.ToUpper.Contains("INVALID CITY NAME")) OrElse (vSummary(Index).ErrorDescription.ToUpper.Contains("INVALIDCITYNAME")) Then
                                                        vSummary(Index).Result = Enums.OperationResultEnum.Success
                                                        vSummary(Index).ErrorDescription = String.Empty
                                                        vSummary(Index).ResultDescription = "Success"
                                                    End If
                                                End If
                                            Next

                                        End If
                                    End Using
                                End If


                                grdImportSummary.DataSource = vSummary
                                ' Grouping by ResultDescription puts successes, warnings and
                                ' errors in separate groups.
                                grdImportSummaryView.Columns("ResultDescription").Group()
                            End If

                        End If

                End Select

            Case DevExpress.XtraWizard.Direction.Backward
                Select Case e.Page.Name
                    Case wpSourceType.Name
                        ' In scan-to-print mode, going back to the source page goes to the
                        ' template page instead, since the source was chosen automatically on the
                        ' way forward.
                        If _ScanToPrint Then


                            e.Page = wpTemplate
                            wzImport_SelectedPageChanging(sender, e)

                        End If


                    Case wpDelimiters.Name
                        ' Mirrors the forward setup, so going back restores the same controls and
                        ' validators. With no required properties, the page is skipped back to the
                        ' source type page.
                        If Not String.IsNullOrEmpty(_SelectedPlugin.RequiredProperties) Then
                            Dim Tokens As String() = _SelectedPlugin.RequiredProperties.Split(","c)

                            For Each Token As String In Tokens
                                If Token.Contains("FilePath") Then
                                    AddHandler txtFilePath.Validating, AddressOf ValidationProvider1.RequireToBeFilled
                                    AddHandler txtFilePath.Validating, AddressOf ValidationProvider1.RequireFileExists
                                    gcFileProperties.Visible = True
                                    btnBrowse.Enabled = True
                                    txtFilePath.Enabled = True
                                    If _ImportPlugin.PluginType = ImportPluginTypeEnum.File AndAlso Not String.IsNullOrEmpty(_FullTemplateRecord.Template.FileName) Then
                                        txtFilePath.Text = _FullTemplateRecord.Template.FileName
                                    End If
                                End If

                                If Token.Contains("Delimiter") Then
                                    AddHandler txtDelimiter.Validating, AddressOf ValidationProvider1.RequireToBeFilled

                                    chkHasHeaders.Enabled = True
                                    txtDelimiter.Enabled = True
                                    txtQualifier.Enabled = True
                                    txtEscape.Enabled = True

                                    If _ImportPlugin.PluginType = ImportPluginTypeEnum.File Then
                                        If Not String.IsNullOrEmpty(_FullTemplateRecord.Template.DelimiterCharacter) Then
                                            txtDelimiter.Text = _FullTemplateRecord.Template.DelimiterCharacter
                                        End If
                                        If Not String.IsNullOrEmpty(_FullTemplateRecord.Template.QualifierCharacter) Then
                                            txtQualifier.Text = _FullTemplateRecord.Template.QualifierCharacter
                                        End If
                                        If Not String.IsNullOrEmpty(_FullTemplateRecord.Template.EscapeCharacter) Then
                                            txtEscape.Text = _FullTemplateRecord.Template.EscapeCharacter
                                        End If
                                        chkHasHeaders.Checked = _FullTemplateRecord.Template.HasHeader
                                    End If

                                End If

                                If Token.Contains("Server Name") Then
                                    AddHandler txtServerName.Validating, AddressOf txtServerName_Validating

                                    gcServerProperties.Visible = True
                                    txtServerName.Enabled = True

                                    If _ImportPlugin.PluginType = ImportPluginTypeEnum.SQL AndAlso Not String.IsNullOrEmpty(_FullTemplateRecord.Template.FileName) Then
                                        txtServerName.Text = _FullTemplateRecord.Template.FileName
                                    End If
                                End If

                                If Token.Contains("Data Source Name") Then
                                    AddHandler cmbDataSources.Validating, AddressOf cmbDataSources_Validating

                                    cmbDataSources.Items.Clear()

                                    cmbDataSources.Items.AddRange(_ImportPlugin.GetDataSources)

                                    gcDataSourceProperties.Visible = True

                                    If _ImportPlugin.PluginType = ImportPluginTypeEnum.ODBC AndAlso Not String.IsNullOrEmpty(_FullTemplateRecord.Template.FileName) Then
                                        cmbDataSources.SelectedItem = _FullTemplateRecord.Template.FileName
                                    End If
                                End If

                            Next

                        Else
                            e.Page = wpSourceType
                            wzImport_SelectedPageChanging(sender, e)
                        End If

                    Case wpConditions.Name
                        ' Outside scan-to-print the conditions page is not used, so going back
                        ' from the summary lands on the mapping grid instead.
                        If Not _ScanToPrint Then
                            e.Page = wpMappingGrid
                            wzImport_SelectedPageChanging(sender, e)
                        End If

                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Opens a dialog that fetches the columns of the selected table through the plugin.
    ''' _SourceFields is replaced only when Execute returns True; otherwise the previous fields are
    ''' kept.
    ''' </summary>
    Private Sub GetSourceFields()
        Using frm As New frmColumnsFetcherCallDialog(Me, _ImportPlugin, CStr(lstTables.SelectedItem))
            If frm.Execute(True, False) Then
                _SourceFields = frm.Columns
            End If
        End Using


    End Sub

    ''' <summary>
    ''' Field definitions come from the importing service for the current _ImportType.
    ''' </summary>
    Private Function GetImportFieldsDefinitions() As List(Of ImportFieldDefinitionRecord)
        Return ImportingService.GetImportFieldsDefinitions(_ImportType)
    End Function

#End Region

End Class
