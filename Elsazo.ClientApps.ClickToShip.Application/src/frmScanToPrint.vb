' Looks up a single shipment from a scanned or typed value and prints its waybill, and optionally
' a commercial invoice and item labels. The value is matched either against an external ODBC
' source described by an import template, through a plugin created by reflection, or against
' waybills already stored in ClickToShip. The Load handler fills the templates, sets _LoadingDone
' and then runs the template-selection handler, which loads the conditions and builds the plugin.
' Enter in the value box, or the Print button, validates the form and calls PrintWaybill, which
' picks a path from the radio buttons. Both paths share _Waybill, _Settings and _Counter, and a
' print-end hook marks _Waybill as printed.
Imports System.Windows.Forms
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.Lib.Framework
Imports System.Speech.Synthesis
Imports Z.ExtensionMethods
Imports DevExpress.XtraBars
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports Elsazo.ClientApps.ClickToShip.Application.PresentationEntities
Imports System.Drawing.Printing
Imports Elsazo.ClientApps.Lib.ODBC

Public Class frmScanToPrint

#Region " Private members "

    ''' <summary>
    ''' Caption pattern for the status bar counter; for example, after three waybills it reads
    ''' "Counter: 3".
    ''' </summary>
    Private Const _CounterText As String = "Counter: {0}"
    ''' <summary>
    ''' Import type passed to ImportingService.GetTemplates to choose which templates the combo
    ''' lists.
    ''' </summary>
    Private Const _ImportType As Integer = 1
    ''' <summary>
    ''' Plugin record whose ClassName is resolved by reflection into _ImportPlugin when a template
    ''' is selected.
    ''' </summary>
    Private _Plugin As ImportPlugin = Nothing
    ''' <summary>
    ''' Live plugin instance handed to the external-source dialog; it is rebuilt on every template
    ''' selection.
    ''' </summary>
    Private _ImportPlugin As IImportPlugin = Nothing
    ''' <summary>
    ''' Field choices bound to cmbConditions when the ClickToShip source is selected; each FieldName
    ''' becomes the search filter column.
    ''' </summary>
    Private _ScanToPrintFields As List(Of ScanToPrintFieldRecord) = Nothing
    Private _Templates As List(Of TemplateRecord) = Nothing
    ''' <summary>
    ''' Full template with its Conditions and Details, reloaded on every template selection and read
    ''' by PerformExternalSource.
    ''' </summary>
    Private _SelectedTemplate As FullTemplateRecord = Nothing
    ''' <summary>
    ''' Stays False while Load binds data, so the selection and radio handlers ignore the change
    ''' events that binding raises.
    ''' </summary>
    Private _LoadingDone As Boolean = False
    ''' <summary>
    ''' Last waybill found or built; PrintDocument_EndPrint reads it after printing, so it must be
    ''' set before a report is printed.
    ''' </summary>
    Private _Waybill As WaybillRecord = Nothing
    ''' <summary>
    ''' Count of waybills handled in this form session; it is shown only in bsiCounter and is not
    ''' stored.
    ''' </summary>
    Private _Counter As Integer = 0
    ''' <summary>
    ''' Assigned at the end of Load; Speak and both print paths dereference it.
    ''' </summary>
    Private _Settings As SystemSettingRecord = Nothing
    ''' <summary>
    ''' One synthesizer is reused for every prompt.
    ''' </summary>
    Private _SpeechSynthesizer As New SpeechSynthesizer

#End Region


#Region " Private methods "

    ''' <summary>
    ''' The order matters here: templates are bound before _LoadingDone is set so that binding does
    ''' not trigger plugin creation, and the handler is then called once by hand for the first
    ''' template.
    ''' </summary>
    Private Sub frmScanToPrint_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        _ScanToPrintFields = LookupListsService.GetAllScanToPrintFields()
        FillTemplates()
        ValidationProvider1.AddHandlers()

        _LoadingDone = True

        ' The SelectedIndexChanged events raised while _LoadingDone was False were ignored, so
        ' this call loads the conditions and plugin for the template that is initially selected.
        cmbTemplates_SelectedIndexChanged(Nothing, Nothing)

        rbExternalSources.Checked = True

        'update the counter
        bsiCounter.Caption = String.Format(_CounterText, _Counter.ToString)

        ' Settings are read last. Any Speak or print call that runs before this line would find
        ' _Settings still Nothing.
        _Settings = SettingsService.GetSettings
        pbSpeakers.Visible = _Settings.EnableVoice
    End Sub
    Private Sub FillTemplates()
        _Templates = ImportingService.GetTemplates(_ImportType, True)
        ' With ValueMember set to "ID", SelectedValue is the template ID that
        ' cmbTemplates_SelectedIndexChanged converts to Int32.
        cmbTemplates.DataSource = _Templates
        cmbTemplates.DisplayMember = "Name"
        cmbTemplates.ValueMember = "ID"
    End Sub
    Private Sub cmbTemplates_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbTemplates.SelectedIndexChanged
        ' Nothing is done when the combo has no selection (index -1) or while the form is still
        ' loading.
        If Not cmbTemplates.SelectedIndex = -1 AndAlso _LoadingDone Then

            'fill conditions
            _SelectedTemplate = ImportingService.GetTemplate(Convert.ToInt32(cmbTemplates.SelectedValue))

            cmbConditions.DataSource = _SelectedTemplate.Conditions
            cmbConditions.DisplayMember = "FieldName"
            cmbConditions.ValueMember = "ID"

            ' The plugin is chosen by the template's data source type. Type.GetType returns
            ' Nothing for a class name it cannot resolve, and CreateInstance then throws.
            _Plugin = ImportingService.GetImportPlugin(_SelectedTemplate.Template.DataSourceType)
            Dim tp As Type = Type.GetType(_Plugin.ClassName)
            _ImportPlugin = CType(Activator.CreateInstance(tp), IImportPlugin)
            ' The template's FileName holds the ODBC data source name; PerformExternalSource
            ' checks the same value against the user DSN list.
            _ImportPlugin.SetProperty("DSN", _SelectedTemplate.Template.FileName)
        End If
    End Sub
    Private Sub PrintWaybill()
        ' The radio buttons decide the source: the external ODBC template path, or a search of
        ' existing ClickToShip waybills.
        If rbExternalSources.Checked Then
            PerformExternalSource()
        Else
            PerformClickToShipSource()
        End If
    End Sub
    Private Sub PerformExternalSource()
        Dim usersDsnList As Elsazo.ClientApps.ClickToShip.Lib.Entities.DataSourceName() = Elsazo.ClientApps.Lib.ODBC.Manager.GetUserDSNList()
        ' A Nothing list is reported as no ODBC sources at all, which is a different message from
        ' a missing DSN.
        If usersDsnList Is Nothing Then
            ValidationProvider1.SetError(cmbTemplates, ResourcesHelper.NoODBCFoundMessage)
            Speak(ResourcesHelper.NoODBCFoundMessage)
            Exit Sub
        End If
        ' 1. Validate the ODBC referenced by the template still exists in the registry
        Dim _ODBCNotFound = True
        For Each usersDsnRow As Elsazo.ClientApps.ClickToShip.Lib.Entities.DataSourceName In usersDsnList
            ' Names are compared after trimming and upper-casing, so " orders " in the template
            ' matches a DSN registered as "ORDERS".
            If usersDsnRow.Name.Trim.ToUpper = _SelectedTemplate.Template.FileName.Trim.ToUpper Then
                _ODBCNotFound = False
                Exit For
            End If
        Next

        If _ODBCNotFound Then
            ValidationProvider1.SetError(cmbTemplates, ResourcesHelper.ODBCNotFoundMessage)
            Speak(ResourcesHelper.ODBCNotFoundMessage)
            Exit Sub
        End If

        ' 2. Execute the search criteria right away
        Dim dt As New DataTable()
        ' The dialog runs the query with the selected template condition and the trimmed input. If
        ' Execute returns False, dt stays the empty table and the case is reported as not found.
        Using dlg As New frmScanToPrintExternalDataSourceCallDialog(Me, _ImportPlugin, _SelectedTemplate.Template.SourceTableName, _SelectedTemplate.Conditions(cmbConditions.SelectedIndex), GetSearchValue())
            If dlg.Execute(True, False) Then
                dt = dlg.DataTable
            End If
        End Using
        ' Clears any error left on the value box by the previous scan before the result is judged.
        ValidationProvider1.SetError(txtValue, String.Empty)
        Dim total As Integer = dt.Rows.Count
        ' Exactly one row is required. For zero or several rows the input is cleared, so the next
        ' scan starts fresh.
        If total = 0 Then
            txtValue.Text = String.Empty
            ValidationProvider1.SetError(txtValue, ResourcesHelper.WaybillNotFoundMessage)
            Speak(ResourcesHelper.WaybillNotFoundMessage)
            Exit Sub
        ElseIf total > 1 Then
            txtValue.Text = String.Empty
            ValidationProvider1.SetError(txtValue, ResourcesHelper.MultipleWaybillsFoundMessage)
            Speak(ResourcesHelper.MultipleWaybillsFoundMessage)
            Exit Sub
        ElseIf total = 1 Then
            ' Warns when a stored waybill already has this trimmed value as its ScanToPrintKey;
            ' the default button is No, so pressing Enter by accident cancels.
            If ScanToPrintKeyExist() Then
                If MessageBox.Show(Me, ResourcesHelper.SameScanToPrintKeyMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    Exit Sub

                Else
                    Speak(ResourcesHelper.SameScanToPrintKeyMessage)
                End If
            End If

            ' 11. Validate after importing
            Dim errors As List(Of ImportRecordError) = Nothing
            Dim hasErrors As Boolean = False
            ' Only template details flagged for validation are checked. If none are flagged, the
            ' validation dialog is skipped and hasErrors stays False.
            Dim validatorList = _SelectedTemplate.Details.FindAll(Function(o) o.PerformValidationLogicBeforeImporting)
            If validatorList IsNot Nothing AndAlso validatorList.Count > 0 Then
                Dim validatorInputs = validatorList.ConvertAll(Of ImportFieldValidationInput)(Function(o) New ImportFieldValidationInput(o.DisplayName, o.SourceFieldName, o.UserSuppliedValue, o.ValidatorClassName))
                Using dlg As New frmValidateImportedRecordsCallDialog(Me, dt, validatorInputs)
                    If dlg.Execute(True, False) Then
                        hasErrors = dlg.HasErrors
                        errors = dlg.Errors
                    End If
                End Using
            End If

            ' 12. Display the errors if user hits this condition
            If hasErrors Then
                ' Any validation error shows the error list and stops before the waybill is built
                ' or saved.
                Using frm As New frmImportRecordsErrorMessages()
                    frm.Errors = errors
                    frm.ShowDialog(Me)
                End Using
                Exit Sub
            End If
            ' The waybill is built from the single row. The scanned key is stored on it so that
            ' ScanToPrintKeyExist can detect a repeat scan later.
            _Waybill = WaybillService.BuildWaybill(dt.Rows(0), _SelectedTemplate)
            _Waybill.ScanToPrintKey = txtValue.Text.Trim
            WaybillService.SaveWaybillRecord(_Waybill, True, False, False, False)
            ' The counter goes up for every saved waybill, including one saved with validation
            ' errors.
            _Counter += 1

            'update the counter
            bsiCounter.Caption = String.Format(_CounterText, _Counter.ToString)


            ' A waybill saved with validation errors opens in the shipment editor instead of being
            ' printed.
            If Not String.IsNullOrEmpty(_Waybill.Validation_Error) Then
                Helpers.ShowErrorMessage(String.Format("{0} {1}", ResourcesHelper.WaybillSavedWithErrorsMessage, ResourcesHelper.FixWithShipmentEntryMessage), ResourcesHelper.ClickToShipMessage)
                Speak(ResourcesHelper.WaybillSavedWithErrorsMessage)
                Using frm As New ShipmentEntryForm()
                    frm.ShowEdit(_Waybill.ID, 0)
                End Using
            Else

                If _Settings.EnableVoice AndAlso Not String.IsNullOrEmpty(_Settings.ScanToPrintVoiceField) Then
                    ' Reads the property named by the ScanToPrintVoiceField setting through
                    ' reflection; GetProperty returns Nothing for an unknown name, and the call
                    ' then throws. A Nothing or empty value is spoken as "Empty".
                    Dim voiceText As String = CStr(_Waybill.GetType.GetProperty(_Settings.ScanToPrintVoiceField).GetValue(_Waybill, Nothing))
                    If String.IsNullOrEmpty(voiceText) Then
                        voiceText = "Empty"
                    End If
                    Speak(voiceText)
                End If

                ' When preview is checked, the editor opens instead of printing, and the input box
                ' is not cleared in this branch.
                If chkPreviewWaybill.Checked Then
                    Using frm As New ShipmentEntryForm()
                        frm.ShowEdit(_Waybill.ID, 0)
                    End Using
                Else
                    Dim waybills As New List(Of WaybillRecord)
                    waybills.Add(_Waybill)
                    Dim r As XtraReport = WaybillService.GetWaybillReport(waybills)

                    ' The StartPrint handler attaches the EndPrint handler that marks _Waybill as
                    ' printed and may manifest it.
                    AddHandler r.PrintingSystem.StartPrint, AddressOf PrintingSystem_StartPrint

                    r.PrinterName = _Settings.Waybill_Printer
                    r.Print()
                    r.Dispose()

                    Dim canContinue As Boolean = False
                    Dim printCommInvoiceBasedOnDutiableProduct As Boolean = False
                    Dim printCommInvoiceBasedOnDOM As Boolean = False

                    ' The invoice is treated as dutiable if either the company product type for
                    ' the destination or the product itself is dutiable. Destination, product code
                    ' and a found product record are all required.
                    If _Settings.AutoGenerateCommercialInvoice Then
                        Dim prod = LookupListsService.GetByProductCodeProductRecord(_Waybill.Product)
                        Dim ValidateDutiable As Boolean = False
                        If Not String.IsNullOrEmpty(_Waybill.Dest_Code) AndAlso Not String.IsNullOrEmpty(_Waybill.Product) AndAlso prod IsNot Nothing Then
                            Dim cr As Elsazo.ClientApps.ClickToShip.Lib.Entities.CompanyProductTypeRecord = LookupListsService.GetCompanyProductTypeRecord(_Waybill.Dest_Code, _Waybill.Product_Group, _Waybill.Product)
                            If cr IsNot Nothing AndAlso cr.Dutiable Then
                                ValidateDutiable = True
                            ElseIf prod.Dutiable Then
                                ValidateDutiable = True
                            End If
                        End If
                        If ValidateDutiable Then
                            printCommInvoiceBasedOnDutiableProduct = True
                            canContinue = True
                        End If
                    End If

                    If _Settings.AutoGenerateCommercialInvoiceForDOM Then
                        ' A domestic product group also triggers the invoice, independently of the
                        ' dutiable check.
                        If _Waybill.Product_Group = "DOM" Then
                            printCommInvoiceBasedOnDOM = True
                            canContinue = True
                        End If
                    End If
                    If canContinue Then

                        Dim items As List(Of CommInvoiceItemRecord) = Nothing

                        ' A default invoice is saved first and then read back by waybill ID to
                        ' build the report.
                        CommercialInvoiceService.SaveDefaultCommercialInvoice(_Waybill)

                        r = WaybillService.GetCommInvoiceReport(CommercialInvoiceService.GetByWaybillIDCommInvoiceRecord(CStr(_Waybill.ID), items), items)
                        r.PrinterName = _Settings.Manifest_Printer
                        ' The copies handler must be attached before Print so that
                        ' CommercialInvoice_Copies applies to this job. Invoices go to the
                        ' manifest printer, not the waybill printer.
                        AddHandler r.PrintingSystem.StartPrint, AddressOf CommercialInvoiceReportOnStartPrint
                        r.Print()
                        r.Dispose()
                    End If

                    If _Settings.EnableItemPrinting Then
                        Dim itemReport As XtraReport = WaybillService.GetItemReport(waybills)
                        ' GetItemReport may return Nothing, in which case no item labels are
                        ' printed.
                        If itemReport IsNot Nothing Then
                            itemReport.PrinterName = _Settings.ItemPrinter
                            itemReport.Print()
                            itemReport.Dispose()
                        End If
                    End If

                    ' The input is cleared only after the printing path completes, ready for the
                    ' next scan.
                    txtValue.Text = String.Empty
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Matches stored waybills whose ScanToPrintKey equals the trimmed input exactly.
    ''' </summary>
    Private Function ScanToPrintKeyExist() As Boolean
        Dim options As New SearchOptions
        options.FilterOptions.Add(New FilterByOptions("ScanToPrintKey", FilterByOptions.FilterOperatorOptions.EqualsTo, txtValue.Text.Trim))
        Return WaybillService.SearchWaybillRecords(options).Count > 0
    End Function
    ''' <summary>
    ''' In this mode cmbConditions is bound to _ScanToPrintFields with ValueMember "FieldName", so
    ''' SelectedValue names the waybill field to filter on.
    ''' </summary>
    Private Sub PerformClickToShipSource()
        ValidationProvider1.SetError(txtValue, String.Empty)
        Dim waybills As List(Of WaybillRecord) = WaybillService.SearchWaybillRecords(New SearchOptions With {.FilterOptions = New FilterByOptions() {New FilterByOptions(cmbConditions.SelectedValue.ToString, FilterByOptions.FilterOperatorOptions.EqualsTo, GetSearchValue)}.ToList})
        Dim total As Integer = waybills.Count
        If total = 0 Then
            txtValue.Text = String.Empty
            ValidationProvider1.SetError(txtValue, ResourcesHelper.WaybillNotFoundMessage)
            Speak(ResourcesHelper.WaybillNotFoundMessage)
            Exit Sub
        ElseIf total > 1 Then
            txtValue.Text = String.Empty
            ValidationProvider1.SetError(txtValue, ResourcesHelper.MultipleWaybillsFoundMessage)
            Speak(ResourcesHelper.MultipleWaybillsFoundMessage)
            Exit Sub
        ElseIf total = 1 Then
            ' The existing record is used as it is; unlike the external path, nothing is built or
            ' saved before printing.
            _Waybill = waybills(0)

            If _Settings.EnableVoice AndAlso Not String.IsNullOrEmpty(_Settings.ScanToPrintVoiceField) Then
                Dim voiceText As String = CStr(_Waybill.GetType.GetProperty(_Settings.ScanToPrintVoiceField).GetValue(_Waybill, Nothing))
                If String.IsNullOrEmpty(voiceText) Then
                    voiceText = "Empty"
                End If
                Speak(voiceText)
            End If

            _Counter += 1

            'update the counter
            bsiCounter.Caption = String.Format(_CounterText, _Counter.ToString)

            If Not String.IsNullOrEmpty(_Waybill.Validation_Error) Then
                Helpers.ShowErrorMessage(String.Format("{0} {1}", ResourcesHelper.WaybillSavedWithErrorsMessage, ResourcesHelper.FixWithShipmentEntryMessage), ResourcesHelper.ClickToShipMessage)
                Speak(ResourcesHelper.WaybillSavedWithErrorsMessage)
                Using frm As New ShipmentEntryForm()
                    frm.ShowEdit(_Waybill.ID, 0)
                End Using
            Else
                ' Preview opens the editor only for waybills whose status is New; for any other
                ' status the waybill prints even if preview is checked.
                If chkPreviewWaybill.Checked AndAlso _Waybill.Shpt_Status = [Lib].Enums.WaybillStatus.New Then
                    Using frm As New ShipmentEntryForm()
                        frm.ShowEdit(_Waybill.ID, 0)
                    End Using
                Else
                    ' waybills holds exactly one record here, so one waybill report is printed.
                    Dim r As XtraReport = WaybillService.GetWaybillReport(waybills)

                    AddHandler r.PrintingSystem.StartPrint, AddressOf PrintingSystem_StartPrint

                    r.PrinterName = _Settings.Waybill_Printer
                    r.Print()
                    r.Dispose()

                    'download the comm invoice and print it
                    If _Settings.AlwaysPrintCommInvoice Then
                        Dim cir As CommInvoiceRecord = Nothing
                        Dim items As List(Of CommInvoiceItemRecord) = Nothing
                        cir = CommercialInvoiceService.GetByWaybillIDCommInvoiceRecord(CStr(_Waybill.ID), items)

                        If cir IsNot Nothing Then
                            Dim rCommInv As XtraReport = WaybillService.GetCommInvoiceReport(cir, items)
                            rCommInv.PrinterName = _Settings.Manifest_Printer
                            AddHandler rCommInv.PrintingSystem.StartPrint, AddressOf CommercialInvoiceReportOnStartPrint
                            rCommInv.Print()
                            rCommInv.Dispose()

                        Else
                            Dim canContinue As Boolean = False
                            Dim printCommInvoiceBasedOnDutiableProduct As Boolean = False
                            Dim printCommInvoiceBasedOnDOM As Boolean = False

                            If _Settings.AutoGenerateCommercialInvoice Then
                                Dim prod = LookupListsService.GetByProductCodeProductRecord(_Waybill.Product)
                                Dim validateDutiable As Boolean = False
                                If Not String.IsNullOrEmpty(_Waybill.Dest_Code) AndAlso Not String.IsNullOrEmpty(_Waybill.Product) AndAlso prod IsNot Nothing Then
                                    Dim cr As Elsazo.ClientApps.ClickToShip.Lib.Entities.CompanyProductTypeRecord = LookupListsService.GetCompanyProductTypeRecord(_Waybill.Dest_Code, _Waybill.Product_Group, _Waybill.Product)
                                    If cr IsNot Nothing AndAlso cr.Dutiable Then
                                        validateDutiable = True
                                    ElseIf prod.Dutiable Then
                                        validateDutiable = True
                                    End If

                                End If
                                If validateDutiable Then
                                    printCommInvoiceBasedOnDutiableProduct = True
                                    canContinue = True
                                End If
                            End If

                            If _Settings.AutoGenerateCommercialInvoiceForDOM Then
                                If _Waybill.Product_Group = "DOM" Then
                                    printCommInvoiceBasedOnDOM = True
                                    canContinue = True
                                End If
                            End If

                            If canContinue Then

                                CommercialInvoiceService.SaveDefaultCommercialInvoice(_Waybill)

                                cir = CommercialInvoiceService.GetByWaybillIDCommInvoiceRecord(CStr(_Waybill.ID), items)
                                Dim rCommInv As XtraReport = WaybillService.GetCommInvoiceReport(cir, items)
                                rCommInv.PrinterName = _Settings.Manifest_Printer
                                AddHandler rCommInv.PrintingSystem.StartPrint, AddressOf CommercialInvoiceReportOnStartPrint
                                rCommInv.Print()
                                rCommInv.Dispose()
                            End If

                        End If
                        items = Nothing
                        cir = Nothing
                    End If
                    If _Settings.EnableItemPrinting Then
                        Dim itemReport As XtraReport = WaybillService.GetItemReport(waybills)
                        If itemReport IsNot Nothing Then
                            itemReport.PrinterName = _Settings.ItemPrinter
                            itemReport.Print()
                            itemReport.Dispose()
                        End If
                    End If
                    txtValue.Text = String.Empty
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Speaking is skipped when voice is disabled. SpeakAsync queues the text and returns without
    ''' blocking the scan loop.
    ''' </summary>
    Private Sub Speak(Word As String)
        If _Settings.EnableVoice Then
            _SpeechSynthesizer.SpeakAsync(Word)
        End If
    End Sub
    Private Sub CommercialInvoiceReportOnStartPrint(sender As Object, e As PrintDocumentEventArgs)
        ' The configured copy count is narrowed to Short, so a value above 32767 throws an
        ' OverflowException here.
        e.PrintDocument.PrinterSettings.Copies = CShort(_Settings.CommercialInvoice_Copies)
    End Sub

    Private Sub PrintingSystem_StartPrint(sender As Object, e As PrintDocumentEventArgs)
        ' The EndPrint handler is attached to the specific PrintDocument of this job, so it fires
        ' when that print ends.
        AddHandler e.PrintDocument.EndPrint, AddressOf PrintDocument_EndPrint
    End Sub
    Private Sub PrintDocument_EndPrint(sender As Object, e As PrintEventArgs)
        ' Uses whatever _Waybill holds when printing ends, which is the record just printed by the
        ' same call.
        If _Waybill IsNot Nothing Then
            _Waybill.PrintedFlag = [Lib].Enums.PrintedFlag.Printed
            WaybillService.SaveWaybillRecord(_Waybill, False, False, False, False)
            ' Settings are fetched from SettingsService here instead of using the cached
            ' _Settings.
            If SettingsService.GetSettings.EnableAutoManifestingAfterPrinting Then
                Dim _Waybills As New List(Of WaybillRecord)
                _Waybills.Add(_Waybill)
                ' Auto-manifesting runs in a dialog over this form for just the printed waybill.
                Using frm As New frmManifestingCallDialog(Me, _Waybills, False, "")
                    frm.Execute(True, True)
                End Using
            End If
        End If
    End Sub
    Private Sub txtValue_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyDown
        ' A barcode scanner usually ends its input with Enter, which triggers the lookup without a
        ' button click.
        If e.KeyCode = Keys.Enter Then
            ' ValidateChildren runs the Validating handlers, including the required-template check
            ' that is active only in external mode.
            If MyBase.ValidateChildren() Then
                Cursor.Current = Cursors.WaitCursor
                PrintWaybill()
                Cursor.Current = Cursors.Default
            End If
        End If
    End Sub
    Private Sub bbiPrint_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrint.ItemClick
        If MyBase.ValidateChildren() Then
            Cursor.Current = Cursors.WaitCursor
            PrintWaybill()
            Cursor.Current = Cursors.Default
        End If
    End Sub
    Private Sub bbiCancel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiCancel.ItemClick
        ' Closing the form drops the session counter.
        MyBase.Close()
    End Sub
    Private Sub rbClickToShip_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbClickToShip.CheckedChanged
        If _LoadingDone Then
            ' ClickToShip mode needs no template, so the template combo is disabled and its
            ' required-field check is removed; the conditions switch to the field list.
            If rbClickToShip.Checked Then
                cmbTemplates.Enabled = False
                RemoveHandler cmbTemplates.Validating, AddressOf ValidationProvider1.RequireToBeFilled
                cmbConditions.DataSource = _ScanToPrintFields
                cmbConditions.DisplayMember = "DisplayName"
                cmbConditions.ValueMember = "FieldName"

            Else
                cmbTemplates.Enabled = True
                AddHandler cmbTemplates.Validating, AddressOf ValidationProvider1.RequireToBeFilled
                ' Switching back to external mode restores the check and calls the selection
                ' handler, which rebinds the template conditions and rebuilds the plugin.
                cmbTemplates_SelectedIndexChanged(Nothing, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Trimmed input shared by both search paths, so leading or trailing spaces from a scan never
    ''' reach the query.
    ''' </summary>
    Private Function GetSearchValue() As String
        Return txtValue.Text.Trim
    End Function

#End Region

End Class
