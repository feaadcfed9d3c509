' Builds and fills a modal ribbon form for adding a new waybill record or editing an existing one.
' The constructor loads the lookup lists and wires validation to the system settings. It also
' attaches Binding handlers that keep bad number text out of the record and raise
' CurrentItemChanged when a bound value really changes. ShowNew and ShowEdit prepare the record
' through NewWaybill or EditWaybill, both of which end in CommonTasksforNewOrEditedWaybill, then
' show the form modally and return _updatehappened. EditWaybill sets _EditRefused and the
' previous/next row handles, and ShowEdit and the navigation buttons read them.
Imports System.Drawing

Imports Elsazo.ClientApps.Lib.Framework
Imports Elsazo.ClientApps.ClicktoShip.DBs
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.Lib.LogManager

Partial Class ShipmentEntryForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Grid row handle of the waybill being edited in the main form's shipment grid; -1 means the
    ''' form is not tied to a grid row (new record, or a record passed in directly).
    ''' </summary>
    Private _curr_rowhandle As Integer = -1
    ''' <summary>
    ''' Row handles of the neighbouring visible grid rows, worked out in EditWaybill; a negative
    ''' value disables btnPrev or btnNext.
    ''' </summary>
    Private _PrevVisibleRowHandle As Integer = -1
    Private _NextVisibleRowHandle As Integer = -1
    Private _SaveButtonClicked As Boolean = False
    Private _IsRoadFreight As Boolean = False
    Private _ClearScreenAfterPrinting As Boolean = False
    Private _WaybillID As Integer = 0
    Private _IsDirty As Boolean = False
    ''' <summary>
    ''' Set by EditWaybill when the record is missing or already printed; ShowEdit then returns
    ''' False without showing the form.
    ''' </summary>
    Private _EditRefused As Boolean = False

    ''' <summary>
    ''' In Dpi mode WinForms scales by the ratio of the current DPI to AutoScaleDimensions, so on a
    ''' screen at most 768 pixels high at 96 DPI the factor is 96/110, about 0.87, and the form
    ''' shrinks; on taller screens 96/96 leaves it at design size.
    ''' </summary>
    Private Sub ApplyAutoScale()
        If Screen.PrimaryScreen.Bounds.Height <= 768 Then 'Original height wass set to <768 this is deliberately incorrect to make sure sizes are applied on 1024x768
            Me.AutoScaleDimensions = New Size(110, 110)
            Me.AutoScaleMode = Windows.Forms.AutoScaleMode.Dpi
        Else
            Me.AutoScaleDimensions = New Size(96, 96)
            Me.AutoScaleMode = Windows.Forms.AutoScaleMode.Dpi
        End If
    End Sub

    Public Sub New()
        InitializeComponent()

        Me.Size = New Size(1100, 650)
        Me.ClientSize = New Size(1084, 650)
        Me.MinimumSize = New Size(1084, 650)

        ' A text that isn't a number ("", "." or "-") keeps the record's value and the focus in the
        ' box, as .NET's Binding does with formatting on; Mono's Binding throws it instead.
        For Each Box In {txtWeight, txtPieces, txtVolume, TextBox2}
            AddHandler Box.DataBindings("Text").Parse, AddressOf NumberText_Parse
            AddHandler Box.Validating, AddressOf NumberText_Validating
        Next

        ' Each combo gets its own BindingSource and its own list, so that choosing a country or
        ' currency in one combo does not move the current item of another.
        AccountRecordBindingSource.DataSource = AccountService.GetAllAccountRecords(Nothing)
        CountryRecordBindingSource.DataSource = LookupListsService.GetAllCountryRecords(Nothing)
        CountryRecordBindingSource1.DataSource = LookupListsService.GetAllCountryRecords(Nothing)
        PaymentMethodRecordBindingSource.DataSource = LookupListsService.GetAllPaymentMethodRecords()
        CurrencyRecordBindingSource.DataSource = LookupListsService.GetAllCurrencyRecords("ID")
        CurrencyRecordBindingSource1.DataSource = LookupListsService.GetAllCurrencyRecords("ID")
        ShieldCurrencyRecordBindingSource.DataSource = LookupListsService.GetAllCurrencyRecords("ID")

        Dim citySource As New AutoCompleteStringCollection()
        ' Cities offered for autocomplete in the shipper city box are those of the country code
        ' held in the system settings.
        Dim cityList As List(Of CityRecord) = AddressService.GetCitiesList(SettingsService.GetSettings().Country_Code, False)
        citySource.AddRange(cityList.Select(Function(o) o.Name).ToArray())
        _txtShprInfo_7.AutoCompleteCustomSource = citySource

        ValidationProvider1.AddHandlers()

        Dim systemSettings As SystemSettingRecord = SettingsService.GetSettings()
        If systemSettings IsNot Nothing Then
            ' A bold label marks a required field, and RequireToBeFilled is attached to its
            ' Validating event; when the field is optional the handler is detached and any error
            ' left on the control is cleared.
            If systemSettings.IsShipperRefRequired Then
                llReference.Font = New Font(llReference.Font, FontStyle.Bold)
                AddHandler cmbShipperReferences.Validating, AddressOf ValidationProvider1.RequireToBeFilled
            Else
                llReference.Font = New Font(llReference.Font, FontStyle.Regular)
                RemoveHandler cmbShipperReferences.Validating, AddressOf ValidationProvider1.RequireToBeFilled
                ValidationProvider1.SetError(cmbShipperReferences, String.Empty)
            End If

            If systemSettings.IsShipperDepartmentRequired Then
                lblShipperDepartments.Font = New Font(lblShipperDepartments.Font, FontStyle.Bold)
                AddHandler cmbShipperDepartments.Validating, AddressOf ValidationProvider1.RequireToBeFilled
            Else
                lblShipperDepartments.Font = New Font(lblShipperDepartments.Font, FontStyle.Regular)
                RemoveHandler cmbShipperDepartments.Validating, AddressOf ValidationProvider1.RequireToBeFilled
                ValidationProvider1.SetError(cmbShipperDepartments, String.Empty)
            End If

            If systemSettings.IsConsigneeRefRequired Then
                lblReceiverReference.Font = New Font(lblReceiverReference.Font, FontStyle.Bold)
                AddHandler txtCnsgnRef.Validating, AddressOf ValidationProvider1.RequireToBeFilled
            Else
                lblReceiverReference.Font = New Font(lblReceiverReference.Font, FontStyle.Regular)
                RemoveHandler txtCnsgnRef.Validating, AddressOf ValidationProvider1.RequireToBeFilled
                ValidationProvider1.SetError(txtCnsgnRef, String.Empty)
            End If

            If systemSettings.IsShipmentRefRequired Then
                lblShipmentReference.Font = New Font(lblShipmentReference.Font, FontStyle.Bold)
                AddHandler txtShipmentReference.Validating, AddressOf ValidationProvider1.RequireToBeFilled
            Else
                lblShipmentReference.Font = New Font(lblShipmentReference.Font, FontStyle.Regular)
                RemoveHandler txtShipmentReference.Validating, AddressOf ValidationProvider1.RequireToBeFilled
                ValidationProvider1.SetError(txtShipmentReference, String.Empty)
            End If
        End If
        systemSettings = Nothing

        Helpers.FillCountriesCombobox(cmbShipperCountry, Nothing)
        Helpers.FillCountriesCombobox(cmbCnsgnCountry, Nothing)

        ' Changes seen by CurrentItemChanged come both from this event and from the Parse handlers
        ' below, which call the same method directly.
        AddHandler WaybillRecordBindingSource.CurrentItemChanged, AddressOf CurrentItemChanged
        ' A value that a box's binding writes into the record marks it changed, as .NET's CurrentItemChanged does,
        ' when it differs from the one the box was last given or wrote; Mono's Binding raises none, and writes the
        ' unchanged value too on every validation.
        For Each Bound As Binding In WaybillRecordBindingSource.CurrencyManager.Bindings
            ' Each binding gets its own captured Shown, holding the value the control was last
            ' given by Format or last wrote through Parse.
            Dim Shown As Object = Nothing
            AddHandler Bound.Format, Sub(s, e) Shown = e.Value
            ' NumberText_Parse was attached to the number boxes first, so it runs first and
            ' replaces text such as "-" with the record's value before this comparison converts
            ' it. Example: Format shows 5, the user types 6, CTypeDynamic gives 6, which differs,
            ' so CurrentItemChanged fires and Shown becomes 6; a later validation that writes 6
            ' again raises nothing.
            AddHandler Bound.Parse, Sub(s, e)
                                        If Shown <> CTypeDynamic(e.Value, e.DesiredType) Then CurrentItemChanged(s, e)
                                        Shown = CTypeDynamic(e.Value, e.DesiredType)
                                    End Sub
        Next

        AddAutoCompleteShipperReferences()
        ApplyPermissions()

        If MainModule.IsOffline Then
            ApplyOfflineSettings()
        End If

        ' Both values are read by EditWaybill to decide the road-freight product list, so they are
        ' loaded here, before any ShowEdit call.
        _RoadFreightSettings = LookupListsService.GetRoadFreightSettings()
        _ClientInfo = SettingsService.GetClientInfo(False)

        txtCustomsVlu.Enabled = True
        cmbCustomsCurrency.Enabled = True

        ' These validators apply to every record, whatever the system settings say.
        AddHandler txtPieces.Validating, AddressOf ValidationProvider1.RequireNonZeroValue
        AddHandler txtUniCnsgnAddress.Validating, AddressOf ValidationProvider1.RequireAddressLine1MinLength
        AddHandler _txtShprInfo_IOSS.Validating, AddressOf ValidationProvider1.RequireIOSSFormat

        ' The short-code and receiver EORI boxes start hidden and disabled; filling the cell with
        ' small margins keeps the table layout steady if they are shown later.
        txtShortCode.Visible = False
        txtShortCode.Enabled = False
        lblShortCode.Visible = False
        txtShortCode.Dock = DockStyle.Fill
        txtShortCode.Margin = New Padding(2, 2, 2, 2)

        _txtCnsgnInfo_EORI.Visible = False
        _txtCnsgnInfo_EORI.Enabled = False
        lblReceiverEORI.Visible = False
        _txtCnsgnInfo_EORI.Dock = DockStyle.Fill
        _txtCnsgnInfo_EORI.Margin = New Padding(2, 2, 2, 2)

        AddHandler Me.Shown, AddressOf ShipmentEntryForm_Shown
    End Sub

    ''' <summary>
    ''' Once the form is first shown, the fixed size is set again and the nested table layouts are
    ''' laid out in order from outer to inner, before the receiver row heights are adjusted to the
    ''' final layout.
    ''' </summary>
    Private Sub ShipmentEntryForm_Shown(sender As Object, e As EventArgs)

        Me.Size = New Size(1100, 650)
        Me.ClientSize = New Size(1084, 650)
        Me.MinimumSize = New Size(1084, 650)

        Me.tlpShipmentEntry.Size = New Size(1084, 650)

        Me.tlpShipmentEntry.PerformLayout()
        Me.tlpLeftSide.PerformLayout()
        Me.tlpRightside.PerformLayout()
        Me.tlpShipperDetails.PerformLayout()
        Me.tlpReceiverDetails.PerformLayout()

        Me.AdjustReceiverDetailsRowHeights()

    End Sub

    ''' <summary>
    ''' The converter's result is thrown away; the call only tests whether the text converts. If it
    ''' fails, e.Value becomes the record's current value of the bound property, read by late-bound
    ''' name, so the Binding writes that value back unchanged and does not throw.
    ''' </summary>
    Private Sub NumberText_Parse(sender As Object, e As ConvertEventArgs)
        Dim Bound = DirectCast(sender, Binding)
        Try
            ComponentModel.TypeDescriptor.GetConverter(e.DesiredType).ConvertFrom(e.Value)
        Catch
            e.Value = CallByName(Bound.BindingManagerBase.Current, Bound.BindingMemberInfo.BindingField, CallType.Get)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the type of the bound property on the current item and tries to convert the box's
    ''' text to it; a failure cancels validation, which keeps the focus in the box until the text is
    ''' a valid number.
    ''' </summary>
    Private Sub NumberText_Validating(sender As Object, e As ComponentModel.CancelEventArgs)
        Dim Bound = DirectCast(sender, Control).DataBindings("Text")
        Try
            ComponentModel.TypeDescriptor.GetConverter(Bound.BindingManagerBase.GetItemProperties()(Bound.BindingMemberInfo.BindingField).PropertyType).ConvertFrom(Bound.Control.Text)
        Catch
            e.Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' Returns False at once when EditWaybill refused the record, without showing the form.
    ''' Otherwise it forces a layout pass and pumps pending messages, so the filled form is drawn
    ''' before ShowDialog blocks.
    ''' </summary>
    Public Function ShowEdit(ByVal WaybillID As Integer, ByVal RowIndex As Integer) As Boolean
        'Edit existing WaybillRecord
        EditWaybill(WaybillID, RowIndex)
        If _EditRefused Then Return False

        _WaybillID = WaybillID
        _FirstTime = True

        Me.SuspendLayout()
        Me.PerformLayout()
        Me.ResumeLayout(False)
        System.Windows.Forms.Application.DoEvents()
        Me.Update()

        Me.ShowDialog()
        Return _updatehappened
    End Function

    ''' <summary>
    ''' Edits a record the caller already holds, with row handle -1, so previous/next navigation
    ''' stays off and _WaybillID is left as it was; the dialog is owned by ParentForm.
    ''' </summary>
    Public Function ShowEdit(ByVal Waybill As WaybillRecord, ByVal ParentForm As Form) As Boolean
        'Edit existing WaybillRecord
        EditWaybill(0, -1, Waybill)
        If _EditRefused Then Return False

        _FirstTime = True

        Me.SuspendLayout()
        Me.PerformLayout()
        Me.ResumeLayout(False)
        System.Windows.Forms.Application.DoEvents()
        Me.Update()

        Me.ShowDialog(ParentForm)
        Return _updatehappened
    End Function

    ''' <summary>
    ''' A new record is never refused, so the dialog is always shown.
    ''' </summary>
    Public Function ShowNew() As Boolean
        'Add new WaybillRecord
        Me.NewWaybill()

        _FirstTime = True

        Me.SuspendLayout()
        Me.PerformLayout()
        Me.ResumeLayout(False)
        System.Windows.Forms.Application.DoEvents()
        Me.Update()

        ShowDialog()
        Return _updatehappened
    End Function

    ''' <summary>
    ''' The record comes from Waybill when one is given, otherwise it is loaded by WaybillID.
    ''' </summary>
    Private Sub EditWaybill(ByVal WaybillID As Integer, Optional ByVal RowHandle As Integer = -1, Optional ByVal Waybill As WaybillRecord = Nothing)

        Dim WaybillRecord As WaybillRecord = Waybill

        If WaybillRecord Is Nothing Then
            WaybillRecord = WaybillService.GetByIDWaybillRecord(WaybillID)
        End If

        ' A missing record and a printed record both refuse the edit, but only the printed case
        ' shows a message; the check below ends the missing case without one.
        _EditRefused = (WaybillRecord Is Nothing OrElse WaybillRecord.PrintedFlag = [Lib].Enums.PrintedFlag.Printed)
        If WaybillRecord IsNot Nothing AndAlso WaybillRecord.PrintedFlag = [Lib].Enums.PrintedFlag.Printed Then
            MessageBox.Show(Me, ResourcesHelper.PrintedShipmentCannotBeModifiedMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If _EditRefused Then Exit Sub

        _curr_rowhandle = RowHandle

        ' When the client's entity matches a road-freight setting (trimmed and compared without
        ' case), the product list is express-group products plus P24 and P48, whatever the
        ' record's own product group. Otherwise only products of the record's group are listed.
        If (_RoadFreightSettings.Exists(Function(Record) Record.AccountEntity.Trim().ToUpper() = _ClientInfo.Entity.Trim().ToUpper())) Then

            ProductRecordBindingSource.DataSource = LookupListsService.GetAllProductRecords().FindAll(Function(ProductType) (ProductType.ProductGroup_Code = "EXP" OrElse ProductType.Product_Code = "P24" OrElse ProductType.Product_Code = "P48"))
            _IsRoadFreight = True

        Else

            ProductRecordBindingSource.DataSource = LookupListsService.GetByProductGroupProductRecords(WaybillRecord.Product_Group)
            _IsRoadFreight = False

        End If

        ' These three amounts are copied into their boxes from the record before it becomes the
        ' binding's data source.
        txtCODVlu.Text = WaybillRecord.COD_Value
        txtCustomsVlu.Text = WaybillRecord.Customs_Value
        txtShieldAmount.Text = WaybillRecord.ShieldAmount

        WaybillRecordBindingSource.DataSource = WaybillRecord

        chk_SaveConsignee.Checked = False
        chk_SaveShipper.Checked = False

        chk_NotifyReceiverReceiving.Checked = WaybillRecord.Notify_Receiver_Delivery
        chk_NotifyReceiverShipping.Checked = WaybillRecord.Notify_Receiver_Shipping
        chk_NotifyShprDelivery.Checked = WaybillRecord.Notify_Shipper_Delivery
        chk_NotifyShprShipping.Checked = WaybillRecord.Notify_Shipper_Shipping

        ' The payment method picks which account number the account list selects: P the shipper's,
        ' 3 the third party's, C the receiver's; any other code leaves the selection as it is.
        If WaybillRecord.Payment_method = "P" Then
            lstAccounts.SelectedValue = WaybillRecord.Shpr_Acct_No
        End If

        If WaybillRecord.Payment_method = "3" Then
            lstAccounts.SelectedValue = WaybillRecord.ThirdParty_Acc_No
        End If

        If WaybillRecord.Payment_method = "C" Then
            lstAccounts.SelectedValue = WaybillRecord.Rcpt_Acct_No
        End If

        ' set next prev and title
        If RowHandle <> -1 Then
            Dim index = My.Forms.frmMain.grdvShipmentEntry.GetVisibleIndex(RowHandle)
            _PrevVisibleRowHandle = My.Forms.frmMain.grdvShipmentEntry.GetVisibleRowHandle(My.Forms.frmMain.grdvShipmentEntry.GetPrevVisibleRow(index))

            btnPrev.Enabled = (_PrevVisibleRowHandle >= 0)
            _NextVisibleRowHandle = My.Forms.frmMain.grdvShipmentEntry.GetVisibleRowHandle(My.Forms.frmMain.grdvShipmentEntry.GetNextVisibleRow(index))
            btnNext.Enabled = (_NextVisibleRowHandle >= 0)

            My.Forms.frmMain.grdvShipmentEntry.ClearSelection()
            My.Forms.frmMain.grdvShipmentEntry.SelectRow(RowHandle)
            My.Forms.frmMain.grdvShipmentEntry.FocusedRowHandle = RowHandle
            My.Forms.frmMain.grdvShipmentEntry.MakeRowVisible(RowHandle, False)

            Me.Text = String.Format(ResourcesHelper.ShipmentEntryEditCaseTitleMessage, WaybillRecord.Waybill_No)

            txtWaybillNo.Caption = WaybillRecord.Waybill_No
        Else
            Me.Text = ResourcesHelper.ShipmentEntryAddCaseTitleMessage
            txtWaybillNo.Caption = ResourcesHelper.NewShipmentFooterTextMessage

            btnPrev.Enabled = False
            btnNext.Enabled = False

        End If

        ' Save-and-new is disabled whenever a record is opened for editing.
        btnSaveAndNew.Enabled = False

        CommonTasksforNewOrEditedWaybill()

        AddAutoCompleteDepartments(WaybillRecord.Shpr_ID)

        ' The shipper country, city, state and zip controls are set from the record by hand after
        ' binding and the common tasks have run.
        Me.cmbShipperCountry.SelectedValue = WaybillRecord.Shpr_Country
        Me._txtShprInfo_7.Text = WaybillRecord.Shpr_City
        Me._txtShprInfo_9.Text = WaybillRecord.Shpr_State
        Me._txtShprInfo_8.Text = WaybillRecord.Shpr_Zip

        ' A record with dimensions keeps weight and pieces disabled.
        If Not String.IsNullOrEmpty(WaybillRecord.Dimensions) Then
            Me.txtWeight.Enabled = False
            Me.txtPieces.Enabled = False
        End If

        Me.txtShipmentNumber.Enabled = False

        Dim Account As AccountRecord = AccountService.GetByNumberAccountRecord(Me.lstAccounts.SelectedValue.ToString)

        ' For an account that allows manual AWB number entry, the account and payment method
        ' cannot be changed while editing.
        If Account IsNot Nothing AndAlso Account.AllowManualAWBNumberEntry Then
            Me.lstAccounts.Enabled = False
            Me.cmbPaymentMethod.Enabled = False
            Me.txtShipmentNumber.Enabled = False
        End If

        ' A record whose services contain SHIELD, in any case, makes the shield and
        ' goods-description fields mandatory.
        If Not String.IsNullOrEmpty(WaybillRecord.Services) AndAlso WaybillRecord.Services.Contains("SHIELD", StringComparison.InvariantCultureIgnoreCase) Then
            MakeShieldFieldsManadatory()
            MakeGoodsDescriptionFieldsMandatory()
        End If
    End Sub

    ''' <summary>
    ''' Binds a fresh record from WaybillService and resets the save and notify options, title and
    ''' navigation before the common tasks run.
    ''' </summary>
    Private Sub NewWaybill()
        _SaveButtonClicked = False
        _curr_rowhandle = -1
        WaybillRecordBindingSource.DataSource = WaybillService.NewWaybillRecord(False)

        AddAutoCompleteDepartments(DirectCast(WaybillRecordBindingSource.DataSource, WaybillRecord).Shpr_ID)

        'reset save option
        If SettingsService.GetSettings.CheckSaveToAddress = True Then
            chk_SaveConsignee.Checked = True
        Else
            chk_SaveConsignee.Checked = False
        End If

        chk_SaveShipper.Checked = False

        chk_NotifyReceiverReceiving.Checked = False
        chk_NotifyReceiverShipping.Checked = False
        chk_NotifyShprDelivery.Checked = False
        chk_NotifyShprShipping.Checked = False

        ' The product list is cleared here; it is not filled from a product group as it is in
        ' EditWaybill.
        ProductRecordBindingSource.DataSource = Nothing

        Me.Text = ResourcesHelper.ShipmentEntryAddCaseTitleMessage
        Me.txtWaybillNo.Caption = ResourcesHelper.NewShipmentFooterTextMessage

        Me.btnPrev.Enabled = False
        Me.btnNext.Enabled = False

        CommonTasksforNewOrEditedWaybill()

        ' The account list handler is run directly with Nothing for sender and arguments, so it
        ' must not rely on either.
        lstAccounts_SelectedIndexChanged(Nothing, Nothing)

        ' The shipper location controls are filled from the new record the same way EditWaybill
        ' fills them from an existing one.
        Dim tempWaybilRecord As WaybillRecord = DirectCast(WaybillRecordBindingSource.DataSource, WaybillRecord)

        Me.cmbShipperCountry.SelectedValue = tempWaybilRecord.Shpr_Country
        Me._txtShprInfo_7.Text = tempWaybilRecord.Shpr_City
        Me._txtShprInfo_9.Text = tempWaybilRecord.Shpr_State
        Me._txtShprInfo_8.Text = tempWaybilRecord.Shpr_Zip

    End Sub

    ''' <summary>
    ''' New or Edited Waybill common tasks
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub CommonTasksforNewOrEditedWaybill()

        'clear ErrorProvider icons
        SetPrice()
        ' Any error icons left from an earlier record are cleared before the form is shown again.
        ValidationProvider1.EmptyErrors()

        ' A record starts clean each time it is loaded.
        _IsDirty = False

        AddHandler cmbCnsgnCountry.SelectedIndexChanged, AddressOf cmbCnsgnCountry_SelectedIndexChanged

        ' The validation-error button is shown only when the current record carries a non-empty
        ' Validation_Error.
        If Not String.IsNullOrEmpty(DirectCast(WaybillRecordBindingSource.Current, WaybillRecord).Validation_Error) Then
            Me.btnValidationError.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Else
            Me.btnValidationError.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        End If

        Me.txtShieldAmount.Enabled = True
        Me.cmbShieldCurrencies.Enabled = True

    End Sub

End Class
