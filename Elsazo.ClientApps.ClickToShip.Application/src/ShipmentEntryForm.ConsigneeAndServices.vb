' Handles the receiver side of the shipment entry form and its ribbon actions. The waybill in
' WaybillRecordBindingSource.Current is the one record that every handler reads and changes.
' Choosing a receiver country decides whether city or postcode is typed, whether an EORI number is
' asked for, the product group, the product list and the services checklist, in that order;
' PopulateServices then calls validateServices so the COD value rule matches the checked services.
' Postcode resolution and the address-book reference fill the receiver fields. Ribbon buttons move
' between grid rows of the main form, save where needed, price, delete or preview the waybill.
' When printing ends, the waybill is marked printed and can be manifested at once.
#Region "Imports Statements"

Imports Elsazo.ClientApps.ClickToShip.DBs
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports Elsazo.Helpers.Net
Imports System.Printing
Imports Z.ExtensionMethods
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Security.Permissions
Imports System.Data.SqlClient
Imports Elsazo.ClientApps.Helpers.Net
Imports Elsazo.ClientApps.HistoryPrinter
Imports DevExpress.XtraBars.Ribbon
Imports Elsazo.ClientApps.ClickToShip.Integration

#End Region

Partial Class ShipmentEntryForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Methods"

    ''' <summary>
    ''' Runs when a print job ends. The current waybill is marked Printed and saved, then rebound so
    ''' the controls show the saved record. With auto-manifesting on, a one-item list holding this
    ''' waybill goes to the manifesting dialog, which the Using block disposes after Execute
    ''' returns. _ClearScreenAfterPrinting is set only on that path.
    ''' </summary>
    Private Sub PrintDocument_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        'Set the printed flag
        Dim _waybill = DirectCast(WaybillRecordBindingSource.Current, WaybillRecord)
        _waybill.PrintedFlag = [Lib].Enums.PrintedFlag.Printed
        WaybillService.SaveWaybillRecord(_waybill, False, False, False, False)

        WaybillRecordBindingSource.DataSource = _waybill
        ' The manifesting dialog and the clear-screen flag are skipped when the setting is off, so
        ' the waybill stays marked as printed but is not manifested.
        If (SettingsService.GetSettings.EnableAutoManifestingAfterPrinting = True) Then
            Dim printedWaybillCollection As New List(Of WaybillRecord)
            printedWaybillCollection.Add(_waybill)
            Using _dlg = New frmManifestingCallDialog(Me, printedWaybillCollection, False, "")
                _dlg.Execute(True, True)
            End Using

            _ClearScreenAfterPrinting = True
        End If
    End Sub


#End Region

#Region "Events"

#Region "Waybill Screen"
    ''' <summary>
    ''' Reacts to a new receiver country. An empty or "NONE" postcode mask means the country has no
    ''' postcodes: the city is typed, with autocomplete from the country's city list, and the
    ''' postcode box is off. Otherwise the city box is off and the postcode box is on, and the city
    ''' comes from postcode lookup when the postcode is validated. With no selection (index -1), the
    ''' whole handler does nothing except reset the cursor.
    ''' </summary>
    Private Sub cmbCnsgnCountry_SelectedIndexChanged(ByVal sender As System.Object,
                                                     ByVal e As System.EventArgs) _
        Handles cmbCnsgnCountry.SelectedIndexChanged
        Cursor.Current = Cursors.WaitCursor
        Dim _NewProductGroup As Boolean

        If cmbCnsgnCountry.SelectedIndex <> -1 Then
            Dim countryRec = LookupListsService.GetByCountryCodeCountryRecord(cmbCnsgnCountry.SelectedValue.ToString())
            If (countryRec IsNot Nothing) Then
                If String.IsNullOrEmpty(countryRec.PcMask.Trim) OrElse countryRec.PcMask.Trim.ToUpper = "NONE" Then
                    _txtCnsgnInfo_4.Enabled = True
                    _txtCnsgnInfo_5.Enabled = False

                    Dim cities As String() = AddressService.GetCitiesNames(CStr(cmbCnsgnCountry.SelectedValue), True)
                    Dim autoCompCities As New AutoCompleteStringCollection()
                    autoCompCities.AddRange(cities)
                    _txtCnsgnInfo_4.AutoCompleteCustomSource = autoCompCities

                    ' Comparison ignores case because both sides are upper-cased. Example: a typed
                    ' "paris " with "Paris" in the list is kept; a city not in the list is
                    ' cleared, so no city from the old country survives.
                    Dim IsCitry As Boolean = False
                    For Each city As String In cities
                        If [String].Equals(city.ToUpper, _txtCnsgnInfo_4.Text.Trim.ToUpper) Then
                            IsCitry = True
                            Exit For
                        End If
                    Next

                    If Not IsCitry Then
                        _txtCnsgnInfo_4.Text = ""
                    End If
                Else
                    _txtCnsgnInfo_4.Enabled = False
                    _txtCnsgnInfo_5.Enabled = True
                End If


                ' The old EORI validator is detached before a new one may be attached, so at most
                ' one is ever hooked. Without this, each change of country would stack another
                ' validator for an earlier country's format.
                If _ReceiverEORIValidationHandler IsNot Nothing Then
                    RemoveHandler _txtCnsgnInfo_EORI.Validating, _ReceiverEORIValidationHandler
                    _ReceiverEORIValidationHandler = Nothing
                End If

                ' The EORI box shows only when the selected code is in the returned list.
                ' Otherwise it is hidden and ConsigneeEORI is emptied, so a number typed for the
                ' previous country is not saved with the new one.
                If (LookupListsService.GetEORICountryCodes(cmbCnsgnCountry.SelectedValue.ToString()).CountryCodes.Contains(cmbCnsgnCountry.SelectedValue.ToString())) Then
                    _txtCnsgnInfo_EORI.Visible = True
                    _txtCnsgnInfo_EORI.Enabled = True
                    lblReceiverEORI.Visible = True
                    _ReceiverEORIValidationHandler = ValidationProvider1.RequireEORIFormat(cmbCnsgnCountry.SelectedValue.ToString())
                    AddHandler _txtCnsgnInfo_EORI.Validating, _ReceiverEORIValidationHandler
                Else
                    _txtCnsgnInfo_EORI.Visible = False
                    lblReceiverEORI.Visible = False
                    Dim waybill = DirectCast(WaybillRecordBindingSource.Current, WaybillRecord)
                    If (waybill IsNot Nothing) Then
                        waybill.ConsigneeEORI = String.Empty
                    End If
                End If

                ' Both calls run only when a country record was found for the selected code.
                Me.ApplyShortCodeSettingsForConsignee(countryRec)
                Me.AdjustReceiverDetailsRowHeights()
            End If

            ' The group rules below use the record's sender and receiver country fields, not the
            ' combo. They read _IsRoadFreight as the earlier run left it, because it is only
            ' recomputed after the group is chosen.
            Dim currentRecord = DirectCast(WaybillRecordBindingSource.Current, WaybillRecord)

            lblTotalVolume.Enabled = True
            ' Same sender and receiver country gives DOM, except for a saved waybill that keeps its
            ' product (a road freight office's express product at home): binding it in EditWaybill
            ' runs this handler and no product change follows, so it keeps its product's group.
            ' Different, non-empty countries give EXP unless the account is road freight. AndAlso
            ' binds tighter than OrElse, so an empty group always counts as a new group.
            If currentRecord.Rcpt_Country = currentRecord.Shpr_Country Then
                If String.IsNullOrEmpty(currentRecord.Product_Group) OrElse
                    currentRecord.Product_Group <> "DOM" AndAlso Not _IsRoadFreight Then
                    _NewProductGroup = True
                End If
                ' Example: a new waybill (ID 0) from GB to GB with group "EXP" gets a new group
                ' and becomes DOM. A saved GB to GB waybill on a road freight account whose group
                ' is "EXP" keeps EXP, because neither condition holds.
                If _NewProductGroup OrElse currentRecord.ID = 0 Then currentRecord.Product_Group = "DOM"
            ElseIf currentRecord.Rcpt_Country <> "" AndAlso currentRecord.Shpr_Country <> "" AndAlso
                currentRecord.Rcpt_Country <> currentRecord.Shpr_Country AndAlso Not _IsRoadFreight Then
                If String.IsNullOrEmpty(currentRecord.Product_Group) OrElse
                    currentRecord.Product_Group <> "EXP" Then
                    _NewProductGroup = True
                End If
                ' Countries that differ but have one of them empty, or a road freight account,
                ' leave the group as it is.
                currentRecord.Product_Group = "EXP"
            End If

            ' An account counts as road freight when any settings entry's AccountEntity matches
            ' the client entity, ignoring case and outer spaces. It then offers every EXP product
            ' plus P24 and P48 whatever the group; any other account gets only the products of the
            ' current group.
            If _RoadFreightSettings.Exists(Function(Record) Record.AccountEntity.Trim().ToUpper() = _ClientInfo.Entity.Trim().ToUpper()) Then
                ProductRecordBindingSource.DataSource = LookupListsService.GetAllProductRecords().FindAll(Function(ProductType) (ProductType.ProductGroup_Code = "EXP" OrElse ProductType.Product_Code = "P24" OrElse ProductType.Product_Code = "P48"))
                _IsRoadFreight = True
            Else
                ProductRecordBindingSource.DataSource = LookupListsService.GetByProductGroupProductRecords(currentRecord.Product_Group)
                _IsRoadFreight = False
            End If

            ' Services are filled after the group is final, so the checklist matches it.
            PopulateServices(currentRecord.Product_Group)

            ' The default product for the group replaces the product only when none is set or the
            ' group just changed. ResetCurrentItem pushes the changed record back into the bound
            ' controls.
            If String.IsNullOrEmpty(currentRecord.Product) OrElse _NewProductGroup Then
                If currentRecord.Product_Group = "EXP" Then
                    currentRecord.Product = SettingsService.GetSettings.Def_Exp_Product
                Else
                    currentRecord.Product = SettingsService.GetSettings.Def_Dom_Product
                End If

                WaybillRecordBindingSource.ResetCurrentItem()
            End If
            ValidateSelectedAccount()
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rebuilds the services checklist for a product group. ItemCheck is detached while items are
    ''' added, so adding pre-checked items does not run the SHIELD field logic once per item. Items
    ''' show ServiceName, but checking is decided by the Service code.
    ''' </summary>
    Private Sub PopulateServices(ProductGroup As String)
        Dim ListOfServices = LookupListsService.GetByProductGroupServiceRecords(ProductGroup)
        Dim _WaybillRecord = DirectCast(WaybillRecordBindingSource.Current, WaybillRecord)
        RemoveHandler lstServices.ItemCheck, AddressOf ItemCheck
        lstServices.Items.Clear()
        If _WaybillRecord.ID <> 0 Then
            ' Starting with one empty entry lets Contains work when the waybill has no services
            ' stored.
            Dim assignedServices As String() = New String() {""}
            If _WaybillRecord.Services.IsNotNullOrEmpty Then
                ' Example: Services "CODS,SHIELD" checks exactly those two codes. Parts are not
                ' trimmed, so "CODS, SHIELD" would not match SHIELD.
                assignedServices = _WaybillRecord.Services.Split(",")
            End If

            For Each _ServiceRecord In ListOfServices
                If assignedServices.Contains(_ServiceRecord.Service) Then
                    lstServices.Items.Add(_ServiceRecord.ServiceName, True)
                Else
                    lstServices.Items.Add(_ServiceRecord.ServiceName, False)
                End If
            Next
        Else
            Dim settings = SettingsService.GetSettings()

            ' A new waybill gets exactly one pre-checked service: the export default for group
            ' "EXP", the domestic default for any other group. The match ignores case.
            Dim defaultDomService = If(_WaybillRecord.Product_Group = "EXP", settings.DefaultExpService, settings.DefaultDomService)

            ' default
            For Each _ServiceRecord In ListOfServices
                If String.Equals(_ServiceRecord.Service, defaultDomService, StringComparison.CurrentCultureIgnoreCase) Then
                    lstServices.Items.Add(_ServiceRecord.ServiceName, True)
                Else
                    lstServices.Items.Add(_ServiceRecord.ServiceName, False)
                End If
            Next


        End If


        ' Reattached only after the list is complete, then validateServices brings the COD rule in
        ' line with the new checks.
        AddHandler lstServices.ItemCheck, AddressOf ItemCheck
        validateServices()
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the check state changes, so NewValue is read instead of the item's
    ''' state. Only the item whose text is SHIELD, in any case, matters: its fields are first made
    ''' optional, then mandatory again only when it is being checked. Unchecking therefore leaves
    ''' them optional.
    ''' </summary>
    Private Sub ItemCheck(eventSender As Object, eventArgs As ItemCheckEventArgs)
        Dim _Check As Boolean = eventArgs.NewValue = CheckState.Checked
        Dim itemIndex As Integer = eventArgs.Index

        If [String].Equals(lstServices.Items(itemIndex).ToString(), "SHIELD", StringComparison.InvariantCultureIgnoreCase) Then
            ResetShieldUILogic()
            If _Check Then
                ApplyShieldUILogic()
            End If
        End If

    End Sub

    Private Sub ResetShieldUILogic()
        Me.MakeShieldFieldsNonManadatory()
        Me.MakeGoodsDescriptionFieldsNonMandatory()
    End Sub

    ''' <summary>
    ''' Makes the shield and goods description fields mandatory; ItemCheck calls it only after
    ''' ResetShieldUILogic.
    ''' </summary>
    Private Sub ApplyShieldUILogic()
        Dim _WaybillRecord = DirectCast(WaybillRecordBindingSource.Current, WaybillRecord)
        Dim _Settings = SettingsService.GetSettings()

        MakeShieldFieldsManadatory()
        MakeGoodsDescriptionFieldsMandatory()
    End Sub
#End Region

#Region "Ribbon"
    ''' <summary>
    ''' Opens the next visible grid row. Without pending edits and without ValidButPending status,
    ''' it moves on without saving. Otherwise SaveWaybill(True, True) must return True, or the form
    ''' stays on the current waybill.
    ''' </summary>
    Private Sub btnNext_ItemClick(ByVal sender As System.Object,
                                  ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles btnNext.ItemClick
        Dim waybill As WaybillRecord = DirectCast(WaybillRecordBindingSource.Current, WaybillRecord)

        'If the waybill was edited (dirty is true (or) a new waybill is saved
        ' or :
        ' In Edit-Mode >> discard un-saved changed, and proceed with viewing the next Wb.
        If Not (Me._IsDirty Or waybill.Shpt_Status = [Lib].Enums.WaybillStatus.ValidButPending) OrElse SaveWaybill(True, True) Then
            'Requirement :
            ' User should be asked to save , if his last action - inside the Wb- was editing an existing Wb,
            ' (or) saving a new Wb ,
            ' otherwise no prompt 

            If frmMain.grdvShipmentEntry.IsValidRowHandle(_NextVisibleRowHandle) Then
                ' The grid row gives the record ID, and EditWaybill loads that waybill together
                ' with its row handle.
                Dim record As WaybillRecord = DirectCast(frmMain.grdvShipmentEntry.GetRow(_NextVisibleRowHandle), WaybillRecord)
                EditWaybill(record.ID, _NextVisibleRowHandle, Nothing)
            Else
                MessageBox.Show("Invalid Row.")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same save rule as btnNext_ItemClick, but an invalid previous row disables this button
    ''' instead of showing a message.
    ''' </summary>
    Private Sub btnPrev_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles btnPrev.ItemClick
        Dim waybill As WaybillRecord = DirectCast(WaybillRecordBindingSource.Current, WaybillRecord)


        'If the waybill was edited (dirty is true (or) a new waybill is saved 
        ' or :
        ' In Edit-Mode >> discard un-saved changed, and proceed with viewing the next Wb.
        If Not (Me._IsDirty Or waybill.Shpt_Status = [Lib].Enums.WaybillStatus.ValidButPending) OrElse SaveWaybill(True, True) Then
            'Requirement :
            ' User should be asked to save , if his last action - inside the Wb- was editing an existing Wb,
            ' (or) saving a new Wb ,
            ' otherwise no prompt 

            If frmMain.grdvShipmentEntry.IsValidRowHandle(_PrevVisibleRowHandle) Then
                Dim record As WaybillRecord = DirectCast(frmMain.grdvShipmentEntry.GetRow(_PrevVisibleRowHandle), WaybillRecord)
                EditWaybill(record.ID, _PrevVisibleRowHandle, Nothing)
            Else
                btnPrev.Enabled = False
            End If
        End If

    End Sub
    ''' <summary>
    ''' Prices the current waybill after saving it. A one-item list goes to the pricing progress
    ''' dialog. Only on success is the waybill read again by ID, so the form shows the stored record
    ''' with its price; then it is rebound and SetPrice runs.
    ''' </summary>
    Private Sub btnRatesCalculator_ItemClick(ByVal sender As System.Object,
                                             ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles btnRatesCalculator.ItemClick
        If SaveWaybill(False, False) Then
            Dim _WaybillCollection = New List(Of WaybillRecord)
            _WaybillCollection.Add(DirectCast(WaybillRecordBindingSource.Current, WaybillRecord))

            Using _dlg = New frmPriceWaybillsProgress(Me, _WaybillCollection)
                If _dlg.Execute(False) Then

                    Dim Record As WaybillRecord = WaybillService.GetByIDWaybillRecord(
                        DirectCast(WaybillRecordBindingSource.Current, WaybillRecord).ID)

                    WaybillRecordBindingSource.DataSource = Record
                    SetPrice()
                End If
            End Using
        End If

    End Sub
    ''' <summary>
    ''' The dirty flag is cleared before NewWaybill runs.
    ''' </summary>
    Private Sub bbiNew_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles bbiNew.ItemClick
        _IsDirty = False
        NewWaybill()
    End Sub
    ''' <summary>
    ''' Deletes the current waybill after confirmation. Cancel is the default button, so pressing
    ''' Enter does not delete. An unsaved waybill (ID 0) only gets a warning.
    ''' </summary>
    Private Sub btnDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles btnDelete.ItemClick
        Dim CollectionOfWaybillsToBeDeleted As New List(Of WaybillRecord)

        Dim _WaybillRecord = DirectCast(WaybillRecordBindingSource.Current, WaybillRecord)
        If (_WaybillRecord.ID <> 0) Then

            If MessageBox.Show(ResourcesHelper.DeleteShipmentConfirmationMessage, ResourcesHelper.ClickToShipMessage,
                           MessageBoxButtons.OKCancel, MessageBoxIcon.Warning,
                           MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then

                WaybillService.DeleteWaybillRecord(_WaybillRecord)

                'refresh Master View..
                frmMain.FillPendingShipments()

                'show next wb ..
                If frmMain.grdvShipmentEntry.IsValidRowHandle(_curr_rowhandle) Then
                    Dim record As WaybillRecord = DirectCast(
                        frmMain.grdvShipmentEntry.GetRow(_curr_rowhandle),
                        WaybillRecord)
                    EditWaybill(record.ID, _curr_rowhandle, Nothing)
                Else
                    'show prev Wb..
                    If frmMain.grdvShipmentEntry.IsValidRowHandle(_PrevVisibleRowHandle) Then
                        Dim record As WaybillRecord = DirectCast(
                            frmMain.grdvShipmentEntry.GetRow(_PrevVisibleRowHandle),
                            WaybillRecord)
                        EditWaybill(record.ID, _PrevVisibleRowHandle, Nothing)
                    Else
                        'close Wb and show empty Master View ..
                        Me.Close()
                    End If
                End If

            End If

        Else
            MessageBox.Show("You can Not delete an unsaved shipment.", "ClickToShip", MessageBoxButtons.OK,
                            MessageBoxIcon.Warning)


        End If

    End Sub
#End Region

    ''' <summary>
    ''' Key filtering for the weight box is left to NumericTextBox.
    ''' </summary>
    Private Sub txtWeight_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) _
        Handles txtWeight.KeyPress
        NumericTextBox(sender, e, True)
    End Sub


    ''' <summary>
    ''' The weight is copied to the record only when the text is numeric. Otherwise the record keeps
    ''' its last good weight: typing "12a" after "12" leaves 12. CSng parses with the current
    ''' culture.
    ''' </summary>
    Private Sub txtWeight_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtWeight.TextChanged
        Dim _WaybillRecord = DirectCast(WaybillRecordBindingSource.Current, WaybillRecord)
        If txtWeight.Text IsNot Nothing AndAlso txtWeight.Text <> "" AndAlso IsNumeric(txtWeight.Text) Then
            _WaybillRecord.Shpt_Weight = CSng(txtWeight.Text)
        End If

    End Sub

    ''' <summary>
    ''' Preview runs only after a successful SaveWaybill(True, True). It shows the waybill and the
    ''' commercial invoice every time, and the item list only when item printing is enabled.
    ''' </summary>
    Private Sub btnPreview_ItemClick(sender As Object, e As ItemClickEventArgs) _
        Handles btnPreview.ItemClick
        'Preview Waybill for ALL accounts.
        If SaveWaybill(True, True) Then
            PrintWaybill(False)
            PrintCommercialInvoice(False)
            If (SettingsService.GetSettings.EnableItemPrinting) Then
                PrintItems(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the reference box loses focus, the receiver is filled from the address book by
    ''' reference. With several matches, the first entry flagged DefaultDept is used, else the first
    ''' match. With none, only the address-book and contact IDs are zeroed, so typed address fields
    ''' stay. A blank reference changes nothing, but the record is still rebound.
    ''' </summary>
    Private Sub _txtCnsgnInfo_12_Leave(
        ByVal sender As Object,
        ByVal e As System.EventArgs) Handles _txtCnsgnInfo_12.Leave
        Dim sRefAdBk As String = _txtCnsgnInfo_12.Text
        Dim CurrentWaybillRecord As WaybillRecord = DirectCast(WaybillRecordBindingSource.Current, WaybillRecord)

        If sRefAdBk.Trim <> "" Then
            Dim listOfReferenceAddressBookRecords As New List(Of AddressBookFlatRecord)
            ' The empty list created above is replaced at once by the lookup result.
            listOfReferenceAddressBookRecords = AddressBookService.GetByReferenceAddressBookRecord(sRefAdBk)

            If listOfReferenceAddressBookRecords.Count > 0 Then
                'obtaining references from an IEnumerable :
                Dim referenceRecord As AddressBookFlatRecord = If(listOfReferenceAddressBookRecords.Where(Function(o) o.DefaultDept()).FirstOrDefault(), listOfReferenceAddressBookRecords(0))

                CurrentWaybillRecord.Rcpt_Addr1 = referenceRecord.Address
                CurrentWaybillRecord.Rcpt_City = referenceRecord.City
                CurrentWaybillRecord.Rcpt_Co_Dept = referenceRecord.ContactName
                CurrentWaybillRecord.Rcpt_Country = referenceRecord.Country
                CurrentWaybillRecord.Rcpt_Email = referenceRecord.Email
                CurrentWaybillRecord.Rcpt_Fax = referenceRecord.Fax
                CurrentWaybillRecord.Rcpt_ID = referenceRecord.ID

                CurrentWaybillRecord.Rcpt_ContactID = referenceRecord.ContactID
                CurrentWaybillRecord.Rcpt_Name = referenceRecord.CompanyName

                CurrentWaybillRecord.Rcpt_Phone1 = referenceRecord.Telephone
                CurrentWaybillRecord.Rcpt_Phone2 = referenceRecord.ContactPhone
                CurrentWaybillRecord.Rcpt_State = referenceRecord.State
                CurrentWaybillRecord.Rcpt_Zip = referenceRecord.PostCode
            Else
                CurrentWaybillRecord.Rcpt_ID = 0
                CurrentWaybillRecord.Rcpt_ContactID = 0
            End If
        End If
        WaybillRecordBindingSource.DataSource = CurrentWaybillRecord
    End Sub


    ''' <summary>
    ''' Resolves city and state from the postcode, but only when a country is selected, the postcode
    ''' is filled and the country has a real mask. sCity and sState start as the current text and
    ''' are read back after ResolvePostCode as its result.
    ''' </summary>
    Private Sub _txtCnsgnInfo_5_Validated(
        ByVal sender As Object,
        ByVal e As EventArgs) Handles _txtCnsgnInfo_5.Validated
        Dim sCity As String = _txtCnsgnInfo_4.Text
        Dim sState As String = _txtCnsgnInfo_6.Text

        Dim country = LookupListsService.GetByCountryCodeCountryRecord(CStr(cmbCnsgnCountry.SelectedValue))
        Dim postCodeQueryItems As List(Of PostCodeQuery) = Nothing
        If country IsNot Nothing Then

            Cursor.Current = Cursors.WaitCursor


            If (cmbCnsgnCountry.SelectedValue <> String.Empty) AndAlso
                (_txtCnsgnInfo_5.Text <> "" And Not String.IsNullOrEmpty(country.PcMask) _
                And country.PcMask.ToUpper <> "NONE") Then

                AddressService.ResolvePostCode(CStr(cmbCnsgnCountry.SelectedValue), _txtCnsgnInfo_5.Text,
                                               sCity, sState, postCodeQueryItems)

                If postCodeQueryItems IsNot Nothing Then

                    Dim postCodeQueryCount As Integer = postCodeQueryItems.Count

                    ' Exactly one match fills city and state without asking. They are written to
                    ' the record and also to the text boxes, so the text boxes show them at once.
                    If postCodeQueryCount = 1 Then
                        'There is only one result found ....
                        'so auto fill city & state Fields...
                        Dim waybillRecord = DirectCast(WaybillRecordBindingSource.Current, WaybillRecord)
                        waybillRecord.Rcpt_City = sCity
                        waybillRecord.Rcpt_State = sState
                        WaybillRecordBindingSource.ResetCurrentItem()

                        _txtCnsgnInfo_4.Text = sCity
                        _txtCnsgnInfo_6.Text = sState

                    ElseIf postCodeQueryCount > 1 AndAlso Not _SaveButtonClicked Then

                        'popup form if more than result , Except when Save Button Clicked ..
                        Using frm As New frmPostCodesSelection
                            frm.PostCodes = postCodeQueryItems

                            If (frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then

                                Dim waybillRecord = DirectCast(WaybillRecordBindingSource.Current, WaybillRecord)
                                waybillRecord.Rcpt_City = frm.SelectedPostCode.CityName
                                waybillRecord.Rcpt_State = frm.SelectedPostCode.StateName
                                WaybillRecordBindingSource.ResetCurrentItem()

                                _txtCnsgnInfo_4.Text = frm.SelectedPostCode.CityName
                                _txtCnsgnInfo_6.Text = frm.SelectedPostCode.StateName


                            End If
                        End Using
                    End If


                End If


            End If


            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' When country validation passes, the postcode rules are set. With a mask, the postcode gets
    ''' focus, a bold label, is enabled and is made required. Without one, it is cleared, disabled
    ''' and made optional, its error is removed, and the city autocomplete and unknown-city clearing
    ''' run as in cmbCnsgnCountry_SelectedIndexChanged.
    ''' </summary>
    Private Sub cmbCnsgnCountry_Validated(
        ByVal sender As Object,
        ByVal e As System.EventArgs) Handles cmbCnsgnCountry.Validated
        Dim countryCode As CountryRecord = AddressService.ResolveCountry(CStr(cmbCnsgnCountry.SelectedValue))
        If countryCode IsNot Nothing Then
            If Not String.IsNullOrEmpty(countryCode.PcMask.Trim) AndAlso countryCode.PcMask.ToUpper <> "NONE" Then
                _txtCnsgnInfo_5.Focus()
                lblReceiverPostCode.Font = New Font(Label1.Font, FontStyle.Bold)
                _txtCnsgnInfo_5.Enabled = True
                AddHandler _txtCnsgnInfo_5.Validating, AddressOf ValidationProvider1.RequireToBeFilled

            Else
                lblReceiverPostCode.Font = New Font(Label1.Font, FontStyle.Regular)
                _txtCnsgnInfo_5.Text = ""
                _txtCnsgnInfo_5.Enabled = False
                RemoveHandler _txtCnsgnInfo_5.Validating, AddressOf ValidationProvider1.RequireToBeFilled
                ValidationProvider1.SetError(_txtCnsgnInfo_5, String.Empty)

                'autofill Receiver City 
                Dim autoCompCities As New AutoCompleteStringCollection()
                Dim Cities As String() = AddressService.GetCitiesNames(CStr(cmbCnsgnCountry.SelectedValue), True)
                autoCompCities.AddRange(Cities)
                _txtCnsgnInfo_4.AutoCompleteCustomSource = autoCompCities

                Dim IsCitry As Boolean = False
                For Each city As String In Cities
                    If [String].Equals(city.ToUpper, _txtCnsgnInfo_4.Text.Trim.ToUpper) Then
                        IsCitry = True
                        Exit For
                    End If
                Next
                If Not IsCitry Then
                    _txtCnsgnInfo_4.Text = ""
                End If
            End If

        End If

    End Sub

#Region "Calculate Total Volume"
    Private Sub txtVolume_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtVolume.TextChanged
        Dim record = DirectCast(WaybillRecordBindingSource.Current, WaybillRecord)

    End Sub

#End Region

#Region "Validation"

    ''' <summary>
    ''' Makes the COD value required only when a checked service has the code CODS. Each checked
    ''' item's display name is looked up within the current group. OR with True sets the flag, and
    ''' OR with False keeps it, so one CODS item is enough. Example: checked codes SHIELD then CODS
    ''' give False, then True.
    ''' </summary>
    Private Sub validateServices()

        Dim _isValid As Boolean = True
        Dim _isNotValid As Boolean = False
        Dim currentWayBill As WaybillRecord = DirectCast(WaybillRecordBindingSource.Current, WaybillRecord)

        Dim containsCODS As Boolean = False
        For Each value As Object In lstServices.CheckedItems
            Dim serviceItem = LookupListsService.GetByServiceNameServiceRecord(CStr(value),
                                                                               currentWayBill.Product_Group)
            If serviceItem.Service = "CODS" Then
                containsCODS = containsCODS Or _isValid
            Else
                containsCODS = containsCODS Or _isNotValid
            End If
        Next

        ' Removing first and adding only when needed keeps the validator attached at most once
        ' from this method. When not needed, its last error is also cleared.
        RemoveHandler txtCODVlu.Validating, AddressOf ValidationProvider1.RequireNonZeroValue
        If containsCODS Then
            AddHandler txtCODVlu.Validating, AddressOf ValidationProvider1.RequireNonZeroValue
        Else
            ValidationProvider1.SetError(txtCODVlu, String.Empty)
        End If


    End Sub

    ''' <summary>
    ''' The COD rule is checked again whenever the list's selection changes.
    ''' </summary>
    Private Sub lstServices_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles lstServices.SelectedValueChanged
        validateServices()
    End Sub

    ''' <summary>
    ''' The field for receiver notification is required only while the box is checked. Unchecking
    ''' detaches the rule and clears any error it showed.
    ''' </summary>
    Private Sub chk_NotifyReceiverReceiving_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles chk_NotifyReceiverReceiving.CheckedChanged
        If chk_NotifyReceiverReceiving.Checked Then
            AddHandler _txtCnsgnInfo_11.Validating, AddressOf ValidationProvider1.RequireToBeFilled
        Else
            RemoveHandler _txtCnsgnInfo_11.Validating, AddressOf ValidationProvider1.RequireToBeFilled
            ValidationProvider1.SetError(_txtCnsgnInfo_11, String.Empty)
        End If
    End Sub

#End Region


#End Region


End Class
