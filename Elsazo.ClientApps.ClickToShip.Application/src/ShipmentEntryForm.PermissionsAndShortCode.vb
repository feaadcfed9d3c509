' Sets up the shipment entry form around the current user, the consignee's country and the
' shipper's address, for both what shows on screen and what is stored on the current WaybillRecord
' of WaybillRecordBindingSource. Permission records turn buttons and links on or off, and offline
' mode then turns off the pickup and rate calculator buttons. The consignee country decides
' whether the short code field shows, which validators sit on it, and how the receiver grid lays
' out its short code and EORI row. Shipper postcode edits and the city lookup fill in city and
' state, writing both the text boxes and the bound record. Helpers also cover amount key
' filtering, the validation error dialog, SHIELD currency rates and refreshing shipper references.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Partial Class ShipmentEntryForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Enables each control from the Checked flag of the permission record whose Permission_ID
    ''' matches the enum value cast to Int32. With no logged-in user it returns early and leaves
    ''' every control's Enabled state unchanged.
    ''' </summary>
    Private Sub ApplyPermissions()
        If LoggedInUser Is Nothing Then
            Exit Sub
        End If
        ' Save and New needs both the edit and the add permission, because AndAlso leaves the
        ' button off unless both records are checked.
        btnSaveAndNew.Enabled = LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = CType([Lib].Enums.PermissionEnum.Able_to_edit_an_existing_shipment, Int32)).Checked AndAlso
            LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = CType([Lib].Enums.PermissionEnum.Able_to_add_new_shipment, Int32)).Checked
        btnDelete.Enabled = LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = CType([Lib].Enums.PermissionEnum.Able_to_delete_an_existing_shipment, Int32)).Checked
        bbiNew.Enabled = LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = CType([Lib].Enums.PermissionEnum.Able_to_add_new_shipment, Int32)).Checked
        btnPrint.Enabled = LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = CType([Lib].Enums.PermissionEnum.Able_to_print_shipments, Int32)).Checked
        btnPreview.Enabled = LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = CType([Lib].Enums.PermissionEnum.Able_to_preview_shipments, Int32)).Checked
        btnPickup.Enabled = LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = CType([Lib].Enums.PermissionEnum.Able_to_submit_pickup, Int32)).Checked
        btnCommercialInvoice.Enabled = LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = CType([Lib].Enums.PermissionEnum.Able_to_add_and_edit_commercial_invoices, Int32)).Checked
        btnRatesCalculator.Enabled = LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = CType([Lib].Enums.PermissionEnum.Able_to_use_the_Rate_Calculator_feature, Int32)).Checked
        ' Both reference links are tied to the same commodities and shipper references permission,
        ' so they always switch on and off together.
        llReference.Enabled = LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = CType([Lib].Enums.PermissionEnum.Able_to_manage_the_commodities_and_shipper_references, Int32)).Checked
        llReference2.Enabled = LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = CType([Lib].Enums.PermissionEnum.Able_to_manage_the_commodities_and_shipper_references, Int32)).Checked
        chk_SaveShipper.Enabled = LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = CType([Lib].Enums.PermissionEnum.Able_to_add_new_Address_Book, Int32)).Checked AndAlso LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = CType([Lib].Enums.PermissionEnum.Able_to_add_new_Address_Book, Int32)).Checked
        chk_SaveConsignee.Enabled = LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = CType([Lib].Enums.PermissionEnum.Able_to_add_new_Address_Book, Int32)).Checked AndAlso LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = CType([Lib].Enums.PermissionEnum.Able_to_add_new_Address_Book, Int32)).Checked
    End Sub
    ''' <summary>
    ''' Turns off the two buttons that need the online service no matter what the permissions say.
    ''' If ApplyPermissions runs after this, it turns them back on, so this has to be called after
    ''' it.
    ''' </summary>
    Private Sub ApplyOfflineSettings()
        btnPickup.Enabled = False
        btnRatesCalculator.Enabled = False
    End Sub
    ''' <summary>
    ''' A Nothing country is handled like a country with short codes switched off. Both branches end
    ''' by relaying out the receiver grid, because the field's visibility changes which row and
    ''' columns are used.
    ''' </summary>
    Private Sub ApplyShortCodeSettingsForConsignee(ByVal Country As CountryRecord)
        If Country IsNot Nothing AndAlso Country.ShortCodeEnabled Then
            txtShortCode.Visible = True
            txtShortCode.Enabled = True
            lblShortCode.Visible = True

            ' to test if _ShortCodeValidationHandler has been set and remove it from validating event, if exists
            If _ShortCodeValidationHandler IsNot Nothing Then
                ' Detaches the format handler stored earlier before a new one is made, so calling
                ' this again for another country leaves only one format check on Validating.
                RemoveHandler txtShortCode.Validating, _ShortCodeValidationHandler
                _ShortCodeValidationHandler = Nothing
            End If
            ' to create handler for ShortCodeValidation, and create attach handler to Validating event
            _ShortCodeValidationHandler = New System.ComponentModel.CancelEventHandler(AddressOf ValidationProvider1.RequireShortCodeFormat)
            AddHandler txtShortCode.Validating, _ShortCodeValidationHandler

            If Country.ShortCodeEnforced Then
                ' Removing before adding keeps exactly one required-field check, even when an
                ' enforcing country is chosen twice in a row. Delegates to the same method on the
                ' same object compare equal, so the remove finds the earlier one.
                RemoveHandler txtShortCode.Validating, AddressOf ValidationProvider1.RequireToBeFilled
                AddHandler txtShortCode.Validating, AddressOf ValidationProvider1.RequireToBeFilled
                ' A bold label marks the short code as mandatory. A regular label is used when it
                ' is optional.
                lblShortCode.Font = New System.Drawing.Font(lblShortCode.Font, System.Drawing.FontStyle.Bold)
            Else
                RemoveHandler txtShortCode.Validating, AddressOf ValidationProvider1.RequireToBeFilled
                lblShortCode.Font = New System.Drawing.Font(lblShortCode.Font, System.Drawing.FontStyle.Regular)
            End If
        Else
            txtShortCode.Visible = False
            txtShortCode.Enabled = False
            ' Clears the hidden field so no leftover value is kept or checked.
            txtShortCode.Text = String.Empty
            lblShortCode.Visible = False

            ' to test if _ShortCodeValidationHandler has been set and remove it from validating event, if exists
            If _ShortCodeValidationHandler IsNot Nothing Then
                RemoveHandler txtShortCode.Validating, _ShortCodeValidationHandler
                _ShortCodeValidationHandler = Nothing
            End If

            ' With the field hidden, both validators are detached and any error icon already shown
            ' on the field is cleared.
            RemoveHandler txtShortCode.Validating, AddressOf ValidationProvider1.RequireToBeFilled
            ValidationProvider1.SetError(txtShortCode, String.Empty)

            ' Blanks ShortCode on the bound record as well, so a value typed for an earlier
            ' country is not saved with a country that has no short code.
            Dim CurrentWaybill As WaybillRecord = CType(WaybillRecordBindingSource.Current, WaybillRecord)
            If CurrentWaybill IsNot Nothing Then
                CurrentWaybill.ShortCode = String.Empty
            End If
        End If

        AdjustReceiverDetailsRowHeights()
    End Sub
    ''' <summary>
    ''' Places the short code and EORI on row 8 of the receiver grid. Row 8 collapses to zero height
    ''' when both are hidden, and row 10 is always collapsed.
    ''' </summary>
    Private Sub AdjustReceiverDetailsRowHeights()
        ' Pads the grid to at least 12 row styles so that the fixed indexes 8 and 10 below always
        ' exist.
        While tlpReceiverDetails.RowStyles.Count < 12
            tlpReceiverDetails.RowStyles.Add(New RowStyle(SizeType.AutoSize))
        End While
        ' handle "none or 2" visibility scenarios
        ' 1) short code and EORI not visible => no need in this one row
        ' 2) short code and EORI both visible => takes two rows
        ' 3) one of them visible => takes one row
        Dim showOnlyEORI As Boolean = Not txtShortCode.Visible AndAlso Not lblShortCode.Visible
        ' The names are reversed in meaning: showOnlyEORI is true when the short code is hidden,
        ' and showOnlyShortCode is true when the EORI is hidden.
        Dim showOnlyShortCode As Boolean = Not _txtCnsgnInfo_EORI.Visible AndAlso Not lblReceiverEORI.Visible
        If showOnlyEORI AndAlso showOnlyShortCode Then
            tlpReceiverDetails.RowStyles.Item(8).SizeType = SizeType.Absolute
            tlpReceiverDetails.RowStyles.Item(8).Height = 0
        Else
            ' Inside this branch showOnlyEORI being false makes the ElseIf always true. So
            ' whenever the short code is visible, the short code sits in columns 0 and 1 and the
            ' EORI in columns 3 and 4. For example, short code shown and EORI hidden gives False
            ' and True, so the row autosizes and the short code takes columns 0 and 1.
            tlpReceiverDetails.RowStyles.Item(8).SizeType = SizeType.AutoSize
            If showOnlyEORI Then
                ' With only the EORI shown, it moves left into columns 0 and 1 so there is no gap
                ' where the short code was.
                tlpReceiverDetails.SetColumn(lblReceiverEORI, 0)
                tlpReceiverDetails.SetColumn(_txtCnsgnInfo_EORI, 1)
            ElseIf showOnlyShortCode OrElse Not showOnlyEORI Then
                tlpReceiverDetails.SetColumn(lblShortCode, 0)
                tlpReceiverDetails.SetColumn(txtShortCode, 1)
                tlpReceiverDetails.SetColumn(lblReceiverEORI, 3)
                tlpReceiverDetails.SetColumn(_txtCnsgnInfo_EORI, 4)
            End If
        End If

        'not visible (invisible previously but takes one row)
        tlpReceiverDetails.RowStyles.Item(10).SizeType = SizeType.Absolute
        tlpReceiverDetails.RowStyles.Item(10).Height = 0
        ' Forces the grid to relayout now, so the new row heights and columns show right away.
        tlpReceiverDetails.PerformLayout()
    End Sub
    ''' <summary>
    ''' After the shipper postcode is accepted, it resolves city and state for the selected country.
    ''' The lookup is skipped when the country is unknown, the postcode is blank, or the country has
    ''' no postcode mask or the mask "NONE".
    ''' </summary>
    Private Sub _txtShprInfo_8_Validated(sender As Object, e As EventArgs) Handles _txtShprInfo_8.Validated
        ' city and state start from the current text, so the fields keep their values if the
        ' lookup leaves them unchanged.
        Dim city As String = _txtShprInfo_7.Text
        Dim state As String = _txtShprInfo_9.Text
        Dim Country As CountryRecord = LookupListsService.GetByCountryCodeCountryRecord(CStr(cmbShipperCountry.SelectedValue))
        Dim PostCodeQueries As List(Of PostCodeQuery) = Nothing
        If Country IsNot Nothing Then
            Cursor.Current = Cursors.WaitCursor
            If cmbShipperCountry.SelectedValue <> String.Empty AndAlso _txtShprInfo_8.Text <> "" AndAlso Not String.IsNullOrEmpty(Country.PcMask) AndAlso Country.PcMask.ToUpper <> "NONE" Then
                AddressService.ResolvePostCode(CStr(cmbShipperCountry.SelectedValue), _txtShprInfo_8.Text, city, state, PostCodeQueries)
                If PostCodeQueries IsNot Nothing Then
                    ' No matches changes nothing. One match is applied directly. Several matches
                    ' open a selection dialog.
                    Select Case PostCodeQueries.Count
                        Case 1
                            Dim CurrentWaybill As WaybillRecord = CType(WaybillRecordBindingSource.Current, WaybillRecord)
                            _txtShprInfo_7.Text = city : _txtShprInfo_9.Text = state
                            ' Writes straight to the bound record as well as to the text boxes, so
                            ' the record holds the resolved values no matter how binding pushes
                            ' the text.
                            CType(WaybillRecordBindingSource.Current, WaybillRecord).Shpr_City = city
                            CType(WaybillRecordBindingSource.Current, WaybillRecord).Shpr_State = state
                        Case Is > 1
                            ' to ignore city dialog when try to save
                            If Not _SaveButtonClicked Then
                                Using SelectPostCodeForm As New frmPostCodesSelection
                                    SelectPostCodeForm.PostCodes = PostCodeQueries
                                    If SelectPostCodeForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                                        Dim CurrentWaybill As WaybillRecord = CType(WaybillRecordBindingSource.Current, WaybillRecord)
                                        _txtShprInfo_7.Text = SelectPostCodeForm.SelectedPostCode.CityName
                                        _txtShprInfo_9.Text = SelectPostCodeForm.SelectedPostCode.StateName
                                        CType(WaybillRecordBindingSource.Current, WaybillRecord).Shpr_City = SelectPostCodeForm.SelectedPostCode.CityName
                                        CType(WaybillRecordBindingSource.Current, WaybillRecord).Shpr_State = SelectPostCodeForm.SelectedPostCode.StateName
                                    End If
                                End Using
                            End If
                    End Select
                End If
            End If
            ' Restores the normal cursor, which was set only when a country record was found.
            Cursor.Current = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Opens the address lookup with the selected country (empty when none is selected) and the
    ''' trimmed city and state. On OK with a selection, it writes country, city, postcode and state
    ''' to both the controls and the bound record.
    ''' </summary>
    Private Sub llShipperCity_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llShipperCity.LinkClicked
        Dim Country As String = String.Empty
        If (cmbShipperCountry.SelectedIndex <> -1) Then
            Country = CStr(cmbShipperCountry.SelectedValue)
        End If
        Using AddressesLookupForm = New frmAddressesLookup(Country, _txtShprInfo_7.Text.Trim(), _txtShprInfo_9.Text.Trim())
            If (AddressesLookupForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                Dim SelectedPostCode As PostCodeQuery = AddressesLookupForm.SelectedPostCode
                If (SelectedPostCode IsNot Nothing) Then
                    cmbShipperCountry.SelectedValue = SelectedPostCode.CountryCode
                    _txtShprInfo_7.Text = SelectedPostCode.CityName
                    ' The postcode is rebuilt as the trimmed prefix joined to the trimmed
                    ' PostCodeFrom value with no separator. For example, a prefix "AB " and a from
                    ' value 12 give "AB12".
                    _txtShprInfo_8.Text = SelectedPostCode.PostCodePrefix.Trim() & SelectedPostCode.PostCodeFrom.ToString().Trim()
                    _txtShprInfo_9.Text = SelectedPostCode.StateName

                    CType(WaybillRecordBindingSource.Current, WaybillRecord).Shpr_Country = SelectedPostCode.CountryCode
                    CType(WaybillRecordBindingSource.Current, WaybillRecord).Shpr_City = SelectedPostCode.CityName
                    CType(WaybillRecordBindingSource.Current, WaybillRecord).Shpr_Zip = SelectedPostCode.PostCodePrefix.Trim() & SelectedPostCode.PostCodeFrom.ToString().Trim()
                    CType(WaybillRecordBindingSource.Current, WaybillRecord).Shpr_State = SelectedPostCode.StateName
                End If
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Runs three checks in order on the same event args: required, then numeric, then
    ''' validateServices.
    ''' </summary>
    Private Sub txtCODVlu_Validating(sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCODVlu.Validating
        ValidationProvider1.RequireToBeFilled(sender, e)
        ValidationProvider1.RequireNumeric(sender, e)
        validateServices()
    End Sub
    Private Sub btnValidationError_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnValidationError.ItemClick
        Using frm As New frmShipmentValidationErrors
            ' Shows the Validation_Error held on the current waybill in a modal dialog.
            frm.ValidationErrors = CType(WaybillRecordBindingSource.Current, WaybillRecord).Validation_Error
            frm.ShowDialog(Me)
        End Using
    End Sub
    ''' <summary>
    ''' Refreshes the exchange rate for the shipment's SHIELD currency as of the current UTC time.
    ''' This happens only when SHIELD is enabled in system settings, the waybill's services contain
    ''' "SHIELD", and the currency is not USD (compared ignoring case).
    ''' </summary>
    Private Sub PerformShieldLogic()
        ' Update foreign currency rate for carrier exchange rate on shipment
        Dim tmpSysSetting As SystemSettingRecord = SettingsService.GetSettings
        Dim CurrentWaybill As WaybillRecord = CType(WaybillRecordBindingSource.Current, WaybillRecord)
        If tmpSysSetting.ShieldEnabled AndAlso CurrentWaybill.Services.Contains("SHIELD") AndAlso Not String.Equals(CurrentWaybill.ShieldCurrency, "USD", StringComparison.InvariantCultureIgnoreCase) Then
            ' The rate dialog takes a list, and this passes only the single currency on the
            ' shipment.
            Dim CurrencyList As New List(Of String)
            CurrencyList.Add(CurrentWaybill.ShieldCurrency)
            Using currUpdFrm As New frmUpdateCurrenciesRatesCallDialog(Me, Date.UtcNow(), CurrencyList)
                currUpdFrm.Execute(True, True)
            End Using
        End If
    End Sub
    Private Sub txtCustomsVlu_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCustomsVlu.KeyPress
        ' The customs, COD and SHIELD amount fields share one key filter, called with the same
        ' flag.
        NumericTextBox(sender, e, True)
    End Sub
    Private Sub txtCODVlu_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCODVlu.KeyPress
        NumericTextBox(sender, e, True)
    End Sub
    Private Sub txtShieldAmount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtShieldAmount.KeyPress
        NumericTextBox(sender, e, True)
    End Sub
    Private Sub llReference2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llReference2.LinkClicked
        Using frm As New frmCommodities
            ' Opens the commodities form on page index 1.
            frm.SelectedPage = 1
            frm.ShowDialog(Me)
            ' refresh autocompletion list to show newly lists references
            AddAutoCompleteShipperReferences()
        End Using
    End Sub
End Class
