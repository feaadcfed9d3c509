' Loads lookup lists from LookupListsService and ReportsService into the form's combo boxes, then
' reads the saved system settings and selects the matching entries, falling back to a first item
' or no selection when a stored value is not in its list. The list binders fill the cached fields
' that BindSettings later checks, so they must run first. The printing-mode radio buttons decide
' which copy counters are editable and reset the counts when the mode changes. Save validates the
' controls, writes their values back onto the settings record loaded at startup, hands it to
' SettingsService and closes the form.
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Public Class frmShipmentDefaults

#Region "Form Level Variables"
    ''' <summary>
    ''' Loaded by BindSettings; save writes control values into this same instance before passing it
    ''' to SettingsService.SaveSettings.
    ''' </summary>
    Dim _Settings As SystemSettingRecord = Nothing
    ''' <summary>
    ''' The product, service and commodity lists are kept so BindSettings can check that a stored
    ''' code exists before selecting it.
    ''' </summary>
    Dim _DomProducts As List(Of ProductRecord) = Nothing
    Dim _ExpProducts As List(Of ProductRecord) = Nothing
    Dim _DomServices As List(Of ServiceRecord) = Nothing
    Dim _ExpServices As List(Of ServiceRecord) = Nothing
    Dim _Commodities As List(Of CommodityListRecord) = Nothing
    ''' <summary>
    ''' Printer names from ReportsService, added as plain items to three combos and matched by name
    ''' against the saved printers.
    ''' </summary>
    Dim _Printers As List(Of String) = Nothing
#End Region

#Region "Form Load"
    Private Sub frmShipmentDefaults_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Each list binder runs before BindSettings, which reads the cached lists and selects by
        ' value in these combos.
        BindCurrencies()
        BindWeightUnits()
        BindProductGroups()
        BindServices()
        BindPaymentMethods()
        BindCommodities()
        BindPrinters()
        BindReports()
        BindScanToPrintVoiceFields()
        BindSettings()
        ValidationProvider1.AddHandlers()
        ' Radio handlers are attached only after BindSettings, so checking a button while loading
        ' settings does not reset the copy counts.
        AddHandler Me.rbFixed.CheckedChanged, AddressOf rbFixed_CheckedChanged
        AddHandler Me.rbNormal.CheckedChanged, AddressOf rbNormal_CheckedChanged
        AddHandler Me.rbCustom.CheckedChanged, AddressOf rbCustom_CheckedChanged
        ' Called explicitly because no handler ran during load; it also sets the copy label text,
        ' which BindSettings never does.
        TogglePrintingModes()
    End Sub
#End Region

#Region "Bind Data"

    Private Sub BindCurrencies()
        Dim CurrencyList As List(Of CurrencyRecord) = LookupListsService.GetAllCurrencyRecords("CURRENCY_NAME")
        Me.cmbCurrencies.DataSource = CurrencyList
        Me.cmbCurrencies.DisplayMember = "Currency_Name"
        ' The currency ID is the value that Default_Currency is matched against and saved as.
        Me.cmbCurrencies.ValueMember = "ID"
    End Sub

    Private Sub BindProductGroups()
        ' "DOM" and "EXP" pick the domestic and international lists; Product_Code is what
        ' Def_Dom_Product and Def_Exp_Product hold.
        _DomProducts = LookupListsService.GetByProductGroupProductRecords("DOM")
        _ExpProducts = LookupListsService.GetByProductGroupProductRecords("EXP")

        Me.cmbDomesticServices.DataSource = _DomProducts
        Me.cmbDomesticServices.DisplayMember = "Product_Name"
        Me.cmbDomesticServices.ValueMember = "Product_Code"

        Me.cmbInternationalServices.DataSource = _ExpProducts
        Me.cmbInternationalServices.DisplayMember = "Product_Name"
        Me.cmbInternationalServices.ValueMember = "Product_Code"

    End Sub

    Private Sub BindServices()
        _DomServices = LookupListsService.GetByProductGroupServiceRecords("DOM")
        _ExpServices = LookupListsService.GetByProductGroupServiceRecords("EXP")

        ' Display copies are sorted by name, while the unsorted lists stay in the fields for the
        ' existence checks in BindSettings.
        Me.cmbDomesticAddedServices.DataSource = (From o In _DomServices Order By o.ServiceName).ToList
        Me.cmbDomesticAddedServices.DisplayMember = "ServiceName"
        Me.cmbDomesticAddedServices.ValueMember = "Service"

        Me.cmbInternationalAddedServices.DataSource = (From o In _ExpServices Order By o.ServiceName).ToList
        Me.cmbInternationalAddedServices.DisplayMember = "ServiceName"
        Me.cmbInternationalAddedServices.ValueMember = "Service"
    End Sub

    Private Sub BindWeightUnits()
        Dim WeightUnitList As List(Of WeightUnitRecord) = LookupListsService.GetAllWeightUnitRecords
        Me.cmbUnits.DataSource = WeightUnitList
        Me.cmbUnits.DisplayMember = "UnitName"
        ' The unit name serves as both display text and value, so Default_Unit stores the name
        ' itself.
        Me.cmbUnits.ValueMember = "UnitName"
    End Sub

    Private Sub BindScanToPrintVoiceFields()
        Dim ScanToPrintVoiceFieldList As List(Of ScanToPrintVoiceFieldRecord) = LookupListsService.GetAllScanToPrintVoiceFields
        Me.cmbScanToPrintVoiceFields.DataSource = ScanToPrintVoiceFieldList
        Me.cmbScanToPrintVoiceFields.DisplayMember = "DisplayName"
        ' FieldName is the value saved as ScanToPrintVoiceField.
        Me.cmbScanToPrintVoiceFields.ValueMember = "FieldName"
    End Sub

    Private Sub BindPaymentMethods()
        Dim PaymentMethodList As List(Of PaymentMethodRecord) = LookupListsService.GetAllPaymentMethodRecords
        Me.cmbPaymentMethods.DataSource = PaymentMethodList
        Me.cmbPaymentMethods.DisplayMember = "Method_Description"
        Me.cmbPaymentMethods.ValueMember = "ID"
    End Sub

    Private Sub BindCommodities()
        _Commodities = LookupListsService.GetAllCommodityListRecords
        Me.cmbCommodities.DataSource = _Commodities
        Me.cmbCommodities.DisplayMember = "Commodity_Name"
        ' The commodity name serves as both display text and value, so
        ' Default_Commodity_Description holds the name.
        Me.cmbCommodities.ValueMember = "Commodity_Name"
    End Sub

    ''' <summary>
    ''' Fixed makes only the waybill count editable, Normal only the extra count, and Custom both,
    ''' relabelling the waybill counter as duplicate copies. With no button checked, nothing
    ''' changes.
    ''' </summary>
    Private Sub TogglePrintingModes()
        If Me.rbFixed.Checked Then
            Me.nudExtraCopies.Enabled = False
            Me.lblWaybillsCopies.Text = "Waybill Copies:"
            Me.nudWaybillsCopies.Enabled = True
        ElseIf Me.rbNormal.Checked Then
            Me.nudExtraCopies.Enabled = True
            Me.nudWaybillsCopies.Enabled = False
            Me.lblWaybillsCopies.Text = "Waybill Copies:"
        ElseIf Me.rbCustom.Checked Then
            Me.nudExtraCopies.Enabled = True
            Me.nudWaybillsCopies.Enabled = True
            Me.lblWaybillsCopies.Text = "Duplicate Copies:"
        End If
    End Sub

    ''' <summary>
    ''' Sets the counts each mode starts from: extra copies go to 0 in every mode, and Normal and
    ''' Custom also set waybill copies to 1, while Fixed keeps the current waybill count.
    ''' </summary>
    Private Sub ResetPrintingModes()
        If Me.rbFixed.Checked Then
            Me.nudExtraCopies.Value = 0
        ElseIf Me.rbNormal.Checked Then
            Me.nudExtraCopies.Value = 0
            Me.nudWaybillsCopies.Value = 1
        ElseIf Me.rbCustom.Checked Then
            Me.nudExtraCopies.Value = 0
            Me.nudWaybillsCopies.Value = 1
        End If
    End Sub

    ''' <summary>
    ''' When GetSettings returns Nothing, every control keeps its designer or binding default.
    ''' </summary>
    Private Sub BindSettings()
        _Settings = SettingsService.GetSettings
        If _Settings IsNot Nothing Then
            Me.nudDefaultWeight.Value = CDec(_Settings.Default_Wgt)
            Me.cmbUnits.SelectedValue = _Settings.Default_Unit
            ' Checked first so an unknown stored product code falls back to the first product in
            ' the list.
            If _DomProducts.Exists(Function(Record) Record.Product_Code = _Settings.Def_Dom_Product) Then
                Me.cmbDomesticServices.SelectedValue = _Settings.Def_Dom_Product
            Else
                Me.cmbDomesticServices.SelectedIndex = 0
            End If
            If _ExpProducts.Exists(Function(Record) Record.Product_Code = _Settings.Def_Exp_Product) Then
                Me.cmbInternationalServices.SelectedValue = _Settings.Def_Exp_Product
            Else
                Me.cmbInternationalServices.SelectedIndex = 0
            End If
            If _DomServices.Exists(Function(Record) Record.Service = _Settings.DefaultDomService) Then
                Me.cmbDomesticAddedServices.SelectedValue = _Settings.DefaultDomService
            Else
                ' No match means no added service; save turns index -1 back into String.Empty, so
                ' an empty default survives a round trip.
                Me.cmbDomesticAddedServices.SelectedIndex = -1
            End If
            If _ExpServices.Exists(Function(Record) Record.Service = _Settings.DefaultExpService) Then
                Me.cmbInternationalAddedServices.SelectedValue = _Settings.DefaultExpService
            Else
                Me.cmbInternationalAddedServices.SelectedIndex = -1
            End If
            ' Currency and payment method are assigned without an existence check.
            Me.cmbCurrencies.SelectedValue = _Settings.Default_Currency
            If _Commodities.Exists(Function(Record) Record.Commodity_Name = _Settings.Default_Commodity_Description) Then
                Me.cmbCommodities.SelectedValue = _Settings.Default_Commodity_Description
            Else
                Me.cmbCommodities.SelectedIndex = 0
            End If
            Me.cmbPaymentMethods.SelectedValue = _Settings.Default_Pay_Method
            ' 1 = Fixed, 2 = Normal, 3 = Custom, the same mapping save writes. Enabled states are
            ' set here because the radio handlers are not attached yet. Any other value leaves the
            ' radio buttons as designed.
            Select Case _Settings.PrintingMode
                Case 1
                    Me.nudExtraCopies.Enabled = False
                    Me.rbFixed.Checked = True
                Case 2
                    Me.nudExtraCopies.Enabled = True
                    Me.nudWaybillsCopies.Enabled = False
                    Me.rbNormal.Checked = True
                Case 3
                    Me.nudExtraCopies.Enabled = True
                    Me.nudWaybillsCopies.Enabled = True
                    Me.rbCustom.Checked = True
            End Select
            ' Counts are assigned after the mode, so they hold the stored values rather than the
            ' mode's starting values.
            Me.nudWaybillsCopies.Value = Convert.ToDecimal(_Settings.Waybill_Copies)
            Me.nudExtraCopies.Value = Convert.ToDecimal(_Settings.Waybill_ExtraCopies)
            Me.nudCommercialCopies.Value = Convert.ToDecimal(_Settings.CommercialInvoice_Copies)
            ' Printer combos are filled through Items, so a saved printer is chosen by Text. A
            ' printer that is no longer listed falls back to the first one, or stays blank when
            ' there are none.
            If _Printers.Contains(_Settings.Waybill_Printer) Then
                Me.cmbWaybillPrinter.Text = _Settings.Waybill_Printer
            ElseIf _Printers.Count > 0 Then
                Me.cmbWaybillPrinter.SelectedIndex = 0
            End If
            If _Printers.Contains(_Settings.ItemPrinter) Then
                Me.cmbItemPrinter.Text = _Settings.ItemPrinter
            ElseIf _Printers.Count > 0 Then
                Me.cmbItemPrinter.SelectedIndex = 0
            End If
            If _Printers.Contains(_Settings.Manifest_Printer) Then
                Me.cmbManifestPrinter.Text = _Settings.Manifest_Printer
            ElseIf _Printers.Count > 0 Then
                Me.cmbManifestPrinter.SelectedIndex = 0
            End If
            Me.cmbWaybillForm.SelectedValue = _Settings.Waybill_Form
            ' An empty ItemForm leaves whatever item form the data binding selected.
            If Not String.IsNullOrEmpty(_Settings.ItemForm) Then
                Me.cmbItemForm.SelectedValue = _Settings.ItemForm
            End If
            Me.chkbPromptPrinting.Checked = _Settings.Print_Prompt
            Me.chkbKeepLastShipper.Checked = _Settings.KeepLastShipper
            Me.chkbSaveConsignee.Checked = _Settings.CheckSaveToAddress
            Me.chkbPrintUponSaving.Checked = _Settings.PrintUponSaving
            Me.chkbAlwaysPrintCommercialInvoice.Checked = _Settings.AlwaysPrintCommInvoice
            Me.chkbEnableItemPrinting.Checked = _Settings.EnableItemPrinting
            Me.chkbPrintItemsUpOnSaving.Checked = _Settings.PrintItemsUpOnSaving
            ' Print items upon saving is only editable when item printing is on, matching the rule
            ' in chkbEnableItemPrinting_CheckedChanged.
            Me.chkbPrintItemsUpOnSaving.Enabled = Me.chkbEnableItemPrinting.Checked
            Me.chkbIsShipmentRefRequired.Checked = _Settings.IsShipmentRefRequired
            Me.chkbIsShipmentDepartmentRequired.Checked = _Settings.IsShipperDepartmentRequired
            Me.chkbIsShipperRefRequired.Checked = _Settings.IsShipperRefRequired
            Me.chkbIsConsigneeRefRequired.Checked = _Settings.IsConsigneeRefRequired
            Me.chkbEnableVoice.Checked = _Settings.EnableVoice
            ' The voice field combo follows the saved flag, as chkbEnableVoice_CheckedChanged does
            ' later.
            Me.cmbScanToPrintVoiceFields.Enabled = _Settings.EnableVoice
            If Not String.IsNullOrEmpty(_Settings.ScanToPrintVoiceField) Then
                Me.cmbScanToPrintVoiceFields.SelectedValue = _Settings.ScanToPrintVoiceField
            End If
        End If
    End Sub

    Private Sub BindPrinters()
        _Printers = ReportsService.GetPrinterList
        Me.cmbWaybillPrinter.Items.AddRange(_Printers.ToArray)
        Me.cmbManifestPrinter.Items.AddRange(_Printers.ToArray)
        Me.cmbItemPrinter.Items.AddRange(_Printers.ToArray)
    End Sub

    Private Sub BindReports()

        ' Both report combos use the report ID as their value, which is what Waybill_Form and
        ' ItemForm store.
        Dim ReportsList As List(Of [Lib].BusinessEntities.ReportRecord) = Nothing

        'Waybill Forms
        ReportsList = ReportsService.GetReportsList(ReportsService.ReportCategory.WaybillForm)
        Me.cmbWaybillForm.DataSource = ReportsList
        Me.cmbWaybillForm.DisplayMember = "Name"
        Me.cmbWaybillForm.ValueMember = "ID"

        'Item Forms
        ReportsList = ReportsService.GetReportsList(ReportsService.ReportCategory.ItemForm)
        Me.cmbItemForm.DataSource = ReportsList
        Me.cmbItemForm.DisplayMember = "Name"
        Me.cmbItemForm.ValueMember = "ID"
    End Sub
#End Region

#Region "Control Events"
    Private Sub llCommodities_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llCommodities.LinkClicked
        Using frmCommodities As New frmCommodities
            ' Remembers the current commodity before the editor dialog can change the list. After
            ' rebinding it is reselected only if it still exists; otherwise the rebound list
            ' decides the selection.
            Dim SelectedCommodity As String = CStr(Me.cmbCommodities.SelectedValue)
            frmCommodities.ShowDialog(Me)
            BindCommodities()
            If _Commodities.Exists(Function(Record) Record.Commodity_Name = SelectedCommodity) Then
                Me.cmbCommodities.SelectedValue = SelectedCommodity
            End If
        End Using
    End Sub

    Private Sub rbFixed_CheckedChanged(sender As Object, e As EventArgs)
        ' The mode's edit rules are applied first, then its starting counts, so switching mode
        ' discards the previous counts.
        TogglePrintingModes()
        ResetPrintingModes()
    End Sub

    Private Sub rbNormal_CheckedChanged(sender As Object, e As EventArgs)
        TogglePrintingModes()
        ResetPrintingModes()
    End Sub

    Private Sub rbCustom_CheckedChanged(sender As Object, e As EventArgs)
        TogglePrintingModes()
        ResetPrintingModes()
    End Sub

    Private Sub bbiSave_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSave.ItemClick
        ' When validation fails, nothing is written and the form stays open.
        If Me.ValidateChildren Then

            _Settings.Default_Wgt = Convert.ToSingle(Me.nudDefaultWeight.Value)
            _Settings.Default_Unit = Me.cmbUnits.SelectedValue
            _Settings.Def_Dom_Product = Me.cmbDomesticServices.SelectedValue
            ' With no added service selected, an empty string is stored instead of a null value.
            _Settings.DefaultDomService = If(Me.cmbDomesticAddedServices.SelectedIndex = -1, String.Empty, Me.cmbDomesticAddedServices.SelectedValue)
            _Settings.Def_Exp_Product = Me.cmbInternationalServices.SelectedValue
            _Settings.DefaultExpService = If(Me.cmbInternationalAddedServices.SelectedIndex = -1, String.Empty, Me.cmbInternationalAddedServices.SelectedValue)
            _Settings.Default_Currency = Me.cmbCurrencies.SelectedValue
            _Settings.Default_Commodity_Description = Me.cmbCommodities.SelectedValue
            _Settings.Default_Pay_Method = Me.cmbPaymentMethods.SelectedValue
            ' Anything other than Fixed or Normal is stored as 3 (Custom).
            If rbFixed.Checked Then
                _Settings.PrintingMode = 1
            ElseIf rbNormal.Checked Then
                _Settings.PrintingMode = 2
            Else
                _Settings.PrintingMode = 3
            End If
            _Settings.Waybill_Copies = Convert.ToInt32(Me.nudWaybillsCopies.Value)
            _Settings.Waybill_ExtraCopies = Convert.ToInt32(Me.nudExtraCopies.Value)
            _Settings.CommercialInvoice_Copies = Convert.ToInt32(Me.nudCommercialCopies.Value)
            ' Printers are saved by the combo text, which is empty when no printer was listed or
            ' chosen.
            _Settings.Waybill_Printer = Me.cmbWaybillPrinter.Text
            _Settings.Manifest_Printer = Me.cmbManifestPrinter.Text
            _Settings.ItemPrinter = Me.cmbItemPrinter.Text
            _Settings.Waybill_Form = Me.cmbWaybillForm.SelectedValue
            _Settings.ItemForm = Me.cmbItemForm.SelectedValue
            _Settings.Print_Prompt = Me.chkbPromptPrinting.Checked
            _Settings.KeepLastShipper = Me.chkbKeepLastShipper.Checked
            _Settings.CheckSaveToAddress = Me.chkbSaveConsignee.Checked
            _Settings.PrintUponSaving = Me.chkbPrintUponSaving.Checked
            _Settings.AlwaysPrintCommInvoice = Me.chkbAlwaysPrintCommercialInvoice.Checked
            _Settings.EnableItemPrinting = Me.chkbEnableItemPrinting.Checked
            _Settings.PrintItemsUpOnSaving = Me.chkbPrintItemsUpOnSaving.Checked
            _Settings.IsShipmentRefRequired = Me.chkbIsShipmentRefRequired.Checked
            _Settings.IsShipperDepartmentRequired = Me.chkbIsShipmentDepartmentRequired.Checked
            _Settings.IsShipperRefRequired = Me.chkbIsShipperRefRequired.Checked
            _Settings.IsConsigneeRefRequired = Me.chkbIsConsigneeRefRequired.Checked
            _Settings.EnableVoice = Me.chkbEnableVoice.Checked
            ' The voice field is kept only while voice is enabled and is stored as an empty string
            ' otherwise; it relies on a field being selected when voice is on.
            _Settings.ScanToPrintVoiceField = If(Me.chkbEnableVoice.Checked, Me.cmbScanToPrintVoiceFields.SelectedValue.ToString, String.Empty)
            ' The settings are saved before the form closes, so closing never skips the save once
            ' validation has passed.
            SettingsService.SaveSettings(_Settings)
            Me.Close()
        End If
    End Sub

    Private Sub chkbEnableItemPrinting_CheckedChanged(sender As Object, e As EventArgs) Handles chkbEnableItemPrinting.CheckedChanged
        ' Turning item printing off also clears print-on-save, so this form never saves
        ' PrintItemsUpOnSaving as true while EnableItemPrinting is false.
        Me.chkbPrintItemsUpOnSaving.Enabled = Me.chkbEnableItemPrinting.Checked
        If Not Me.chkbEnableItemPrinting.Checked Then
            Me.chkbPrintItemsUpOnSaving.Checked = False
        End If
    End Sub

    Private Sub chkbEnableVoice_CheckedChanged(sender As Object, e As EventArgs) Handles chkbEnableVoice.CheckedChanged
        ' Only enables or disables the combo; its selection is kept, though save ignores it while
        ' voice is off.
        Me.cmbScanToPrintVoiceFields.Enabled = Me.chkbEnableVoice.Checked
    End Sub

    Private Sub bbiCancel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCancel.ItemClick
        ' Edits are dropped, since _Settings is only written in bbiSave_ItemClick.
        Me.Close()
    End Sub
#End Region

End Class
