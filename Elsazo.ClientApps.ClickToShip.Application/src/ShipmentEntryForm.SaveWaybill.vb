' Saves the shipment bound to this entry form by running a fixed chain of checks and dialogs.
' SaveWaybill validates the controls and checks the COD amount against the selected account's
' limit. It copies editor values into the bound WaybillRecord and, for a waybill that was already
' printed, compares it with the stored copy and asks before changing it. It then resolves the
' recipient's destination code, may open a GST additional-properties form, and passes the record
' to the save dialog. A cancelled or failed step returns False before the save dialog runs; on
' success it updates the title and may open the commercial invoice form.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraBars
Imports DevExpress.XtraPrinting
Imports System.Threading.Thread
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Windows.Forms
Imports VistaDB.DDA
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports System.Runtime.ExceptionServices
Imports Elsazo.ClientApps.ClickToShip.Lib.Entities
Imports Elsazo.ClientApps.ClickToShip.DBs
Imports Elsazo.ClientApps.ClickToShip.DBs.DataLayer
Imports Elsazo.ClientApps.ClickToShip.Application.PresentationEntities
Imports Elsazo.Helpers
Imports System.Data

Partial Friend Class ShipmentEntryForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Methods - Save"

    ''' <summary>
    ''' Returns True only when the save dialog reports success. Each earlier exit returns False:
    ''' failed validation, COD over the limit, a declined edit of a printed waybill, an unresolved
    ''' address, or a cancelled additional-properties form. PromptCommercialInvoice = False skips
    ''' the invoice form after saving. CheckPrintedWaybill = False skips the printed-waybill
    ''' comparison.
    ''' </summary>
    Public Function SaveWaybill(Optional PromptCommercialInvoice As Boolean = True, Optional CheckPrintedWaybill As Boolean = True) As Boolean

        ' Moving focus off whichever editor is active raises its Leave and Validating events, so
        ' the value being typed is committed and checked before ValidateChildren runs.
        txtUniShprName.Focus()

        ' Set before validation, so the flag stays True even when validation fails and the method
        ' exits.
        _SaveButtonClicked = True

        ' ValidateChildren returns False if any child's Validating handler cancels. Exit Function
        ' then returns the Boolean default, False, and the record has not been touched yet.
        If Not Me.ValidateChildren Then
            Exit Function
        Else

            ' This is the bound record itself. Every assignment below changes the object the
            ' form's bindings show, before anything is persisted.
            Dim CurrentRecord As WaybillRecord = CType(WaybillRecordBindingSource.Current, WaybillRecord)

            Dim accts As List(Of AccountRecord) = _
                CType(AccountRecordBindingSource.DataSource, List(Of AccountRecord))

            ' With no account list bound, the COD limit check is skipped entirely and any COD
            ' value is accepted.
            If accts IsNot Nothing Then
                Dim wbi As WaybillRecord = CType(WaybillRecordBindingSource.Current, WaybillRecord)
                ' The account is picked by position, so the account list control must list
                ' accounts in the same order as the bound List(Of AccountRecord).
                Dim acct As AccountRecord = accts(lstAccounts.SelectedIndex)

                ' Stays Nothing unless a limit applies, and Nothing means no upper bound on the
                ' COD value.
                Dim codlimit As Decimal? = Nothing

                ' Uses the record's Product_Group as it stands now, which is before the group is
                ' re-derived from the product code further down. The limit strings are only parsed
                ' when they are neither Nothing nor empty.
                If wbi.Product_Group = "EXP" _
                    And acct.ExpCODLimit IsNot Nothing _
                    And acct.ExpCODLimit <> "" Then

                    codlimit = Convert.ToDecimal(acct.ExpCODLimit)
                ElseIf wbi.Product_Group = "DOM" _
                    And acct.DomCODLimit IsNot Nothing _
                    And acct.DomCODLimit <> "" Then

                    codlimit = Convert.ToDecimal(acct.DomCODLimit)
                Else
                    'for now, no limit for other product groups
                End If

                ' Read from the text box, not from the record, because COD_Value is assigned only
                ' after this check passes.
                Dim codvalue As Decimal = Convert.ToDecimal(txtCODVlu.Text)

                ' Example: an account limit of 500 and a COD entry of 750 gives 750 > 500, so the
                ' error is shown on the COD box. A limit of Nothing never blocks.
                If codlimit IsNot Nothing _
                    AndAlso codvalue > codlimit Then

                    Me.ValidationProvider1.SetError(Me.txtCODVlu, _
                                                    String.Format(ResourcesHelper.CODLimitErrorMessage, codlimit))

                    ' Exits before any field is copied into the record, so a rejected COD value
                    ' leaves the bound record as it was.
                    Return False
                End If
            End If

            ' CSng narrows the entered amounts to Single for the record, so values are held at
            ' single precision from here on.
            CurrentRecord.COD_Value = CSng(txtCODVlu.Text.Trim)
            CurrentRecord.Customs_Value = CSng(txtCustomsVlu.Text.Trim)
            CurrentRecord.ShieldAmount = CSng(txtShieldAmount.Text.Trim)

            'need to lookup contact to update the contact ID
            Dim Services As String = ""

            Dim ShprContact As DepartmentContactRecord

            ' Find returns the first contact whose name matches after trimming and upper-casing on
            ' both sides, so "  jane doe" matches "JANE DOE".
            ShprContact = _Contacts.Find(Function(Record As DepartmentContactRecord) _
                Record.Dept_ContactName.Trim.ToUpper = txtUniShprContName.Text.Trim.ToUpper)

            ' A known contact supplies the stored e-mail, mobile, department and ID. Otherwise the
            ' typed values are used, the second phone is cleared, and ContactID 0 marks the
            ' shipper as not linked to a contact.
            If ShprContact IsNot Nothing Then
                CurrentRecord.Shpr_Name = ShprContact.Dept_ContactName
                CurrentRecord.Shpr_Email = ShprContact.Dept_ContactEmail
                CurrentRecord.Shpr_Phone2 = ShprContact.Dept_ContactMobile
                CurrentRecord.Shpr_Dept = ShprContact.Dept_Name
                CurrentRecord.Shpr_ContactID = ShprContact.ID
            Else
                CurrentRecord.Shpr_Name = txtUniShprContName.Text.Trim
                CurrentRecord.Shpr_Email = _txtShprInfo_13.Text.Trim
                CurrentRecord.Shpr_Phone2 = String.Empty
                CurrentRecord.Shpr_Dept = cmbShipperDepartments.Text
                CurrentRecord.Shpr_ContactID = 0
            End If

            CurrentRecord.Shpr_Ref_No = cmbShipperReferences.Text.Trim
            CurrentRecord.Shpr_Ref_No2 = cmbShipperReferences2.Text.Trim

            CurrentRecord.Notify_Receiver_Delivery = chk_NotifyReceiverReceiving.Checked
            CurrentRecord.Notify_Receiver_Shipping = chk_NotifyReceiverShipping.Checked
            CurrentRecord.Notify_Shipper_Delivery = chk_NotifyShprDelivery.Checked
            CurrentRecord.Notify_Shipper_Shipping = chk_NotifyShprShipping.Checked

            ' A country combo with no selection stores an empty string rather than Nothing.
            CurrentRecord.Shpr_Country = CStr(If(cmbShipperCountry.SelectedValue Is Nothing, _
                                                  String.Empty, cmbShipperCountry.SelectedValue))

            CurrentRecord.Shpr_City = _txtShprInfo_7.Text
            CurrentRecord.Shpr_State = _txtShprInfo_9.Text
            CurrentRecord.Shpr_Zip = _txtShprInfo_8.Text

            'services (comma separated list of codes)
            For Each ServiceName As Object In lstServices.CheckedItems
                ' Each checked service name is turned into its code for the current product group,
                ' and a comma is added after each one. Example: checked items mapping to A and B
                ' build "A,B,". The group used here is the one before the product-based
                ' re-derivation below.
                Services &= LookupListsService.GetByServiceNameServiceRecord(CStr(ServiceName), CurrentRecord.Product_Group).Service & ","
            Next


            ' EORI numbers and the short code are trimmed and upper-cased only when present.
            ' Nothing or empty values are left as they are.
            If Not String.IsNullOrEmpty(CurrentRecord.ShipperEORI) Then
                CurrentRecord.ShipperEORI = CurrentRecord.ShipperEORI.Trim.ToUpper
            End If

            If Not String.IsNullOrEmpty(CurrentRecord.ConsigneeEORI) Then
                CurrentRecord.ConsigneeEORI = CurrentRecord.ConsigneeEORI.Trim.ToUpper
            End If

            If Not String.IsNullOrEmpty(CurrentRecord.ShortCode) Then
                CurrentRecord.ShortCode = CurrentRecord.ShortCode.Trim.ToUpper
            End If

            ' Drops the trailing comma from the loop, turning "A,B," into "A,B". With no services
            ' checked, the string stays empty.
            If Len(Services) > 0 Then Services = Mid(Services, 1, Len(Services) - 1)
            CurrentRecord.Services = Services

            'successful completion of this step sets the waybill status to 0 ("step completed successfully")
            Dim prods As List(Of ProductRecord) = _
                CType(ProductRecordBindingSource.DataSource, List(Of ProductRecord))

            ' The product group is re-derived from the selected product code through the bound
            ' product list. From here on, the address resolution, the GST rule and the invoice
            ' decision all see this group.
            CurrentRecord.Product_Group = prods.Find(Function(Prod As ProductRecord) Prod.Product_Code = CurrentRecord.Product).ProductGroup_Code


            CurrentRecord.Shpt_Status = [Lib].Enums.WaybillStatus.New

            ' The comparison runs only for records whose PrintedFlag says printed. Records already
            ' marked as modified after printing, or never printed, skip it.
            If CheckPrintedWaybill AndAlso CurrentRecord.PrintedFlag = [Lib].Enums.PrintedFlag.Printed Then
                'make sure the printed waybill is not modified
                Dim originalwaybill As WaybillRecord = Nothing

                ' _WaybillID 0 means the form has no database ID for this record, so the stored
                ' copy is looked up by waybill number instead.
                If _WaybillID = 0 Then
                    originalwaybill = WaybillService.GetByWaybillNumberWaybillRecord(CurrentRecord.Waybill_No)
                Else
                    originalwaybill = WaybillService.GetByIDWaybillRecord(_WaybillID)
                End If

                ' This is an alias, not a copy: printedwaybill is the edited bound record,
                ' compared against the freshly loaded stored version.
                Dim printedwaybill As WaybillRecord = CurrentRecord

                Dim modified As Boolean = False
                ' If no stored copy is found, modified stays False and the save continues without
                ' a prompt.
                If originalwaybill IsNot Nothing AndAlso printedwaybill IsNot Nothing Then
                    ' Every listed field is compared one by one with no early exit. A single
                    ' difference in any of them, including audit fields such as Last_Modified or
                    ' Ts, counts as a modification.
                    If originalwaybill.Account_CountryCode <> printedwaybill.Account_CountryCode Then modified = True
                    If originalwaybill.AccountEntity <> printedwaybill.AccountEntity Then modified = True
                    If originalwaybill.Chargeable_Weight <> printedwaybill.Chargeable_Weight Then modified = True
                    If originalwaybill.Charges_APX <> printedwaybill.Charges_APX Then modified = True
                    If originalwaybill.Charges_Other <> printedwaybill.Charges_Other Then modified = True
                    If originalwaybill.Charges_Wgt <> printedwaybill.Charges_Wgt Then modified = True
                    If originalwaybill.COD_Currency <> printedwaybill.COD_Currency Then modified = True
                    If originalwaybill.COD_Value <> printedwaybill.COD_Value Then modified = True
                    If originalwaybill.CollectionGUID <> printedwaybill.CollectionGUID Then modified = True
                    If originalwaybill.Comments <> printedwaybill.Comments Then modified = True
                    If originalwaybill.CreatedBy <> printedwaybill.CreatedBy Then modified = True
                    If originalwaybill.Customs_Currency <> printedwaybill.Customs_Currency Then modified = True
                    If originalwaybill.Customs_Value <> printedwaybill.Customs_Value Then modified = True
                    If originalwaybill.Description_Of_Goods <> printedwaybill.Description_Of_Goods Then modified = True
                    If originalwaybill.Dest_Code <> printedwaybill.Dest_Code Then modified = True
                    If originalwaybill.Dimensions <> printedwaybill.Dimensions Then modified = True
                    If originalwaybill.Discount <> printedwaybill.Discount Then modified = True
                    If originalwaybill.ImportBatchName <> printedwaybill.ImportBatchName Then modified = True
                    If originalwaybill.Last_Modified <> printedwaybill.Last_Modified Then modified = True
                    If originalwaybill.Manifest_ID <> printedwaybill.Manifest_ID Then modified = True
                    If originalwaybill.ManifestName <> printedwaybill.ManifestName Then modified = True
                    If originalwaybill.ModifiedBy <> printedwaybill.ModifiedBy Then modified = True
                    If originalwaybill.No_of_Pieces <> printedwaybill.No_of_Pieces Then modified = True
                    If originalwaybill.Notify_Receiver_Delivery <> printedwaybill.Notify_Receiver_Delivery Then modified = True
                    If originalwaybill.Notify_Receiver_Shipping <> printedwaybill.Notify_Receiver_Shipping Then modified = True
                    If originalwaybill.Notify_Shipper_Delivery <> printedwaybill.Notify_Shipper_Delivery Then modified = True
                    If originalwaybill.Notify_Shipper_Shipping <> printedwaybill.Notify_Shipper_Shipping Then modified = True
                    If originalwaybill.Origin_Code <> printedwaybill.Origin_Code Then modified = True
                    If originalwaybill.Payment_method <> printedwaybill.Payment_method Then modified = True
                    If originalwaybill.Pickup_ID <> printedwaybill.Pickup_ID Then modified = True
                    If originalwaybill.PriceCurrency <> printedwaybill.PriceCurrency Then modified = True
                    If originalwaybill.PrintedFlag <> printedwaybill.PrintedFlag Then modified = True
                    If originalwaybill.Product <> printedwaybill.Product Then modified = True
                    If originalwaybill.Product_Group <> printedwaybill.Product_Group Then modified = True
                    If originalwaybill.ProductGroupName <> printedwaybill.ProductGroupName Then modified = True
                    If originalwaybill.ProductName <> printedwaybill.ProductName Then modified = True
                    If originalwaybill.Rcpt_Acct_No <> printedwaybill.Rcpt_Acct_No Then modified = True
                    If originalwaybill.Rcpt_Addr1 <> printedwaybill.Rcpt_Addr1 Then modified = True
                    If originalwaybill.Rcpt_Addr2 <> printedwaybill.Rcpt_Addr2 Then modified = True
                    If originalwaybill.Rcpt_Addr3 <> printedwaybill.Rcpt_Addr3 Then modified = True
                    If originalwaybill.Rcpt_City <> printedwaybill.Rcpt_City Then modified = True
                    If originalwaybill.Rcpt_Co_Dept <> printedwaybill.Rcpt_Co_Dept Then modified = True
                    If originalwaybill.Rcpt_ContactID <> printedwaybill.Rcpt_ContactID Then modified = True
                    If originalwaybill.Rcpt_Country <> printedwaybill.Rcpt_Country Then modified = True
                    If originalwaybill.Rcpt_Email <> printedwaybill.Rcpt_Email Then modified = True
                    If originalwaybill.Rcpt_Fax <> printedwaybill.Rcpt_Fax Then modified = True
                    If originalwaybill.Rcpt_ID <> printedwaybill.Rcpt_ID Then modified = True
                    If originalwaybill.Rcpt_LookupRef <> printedwaybill.Rcpt_LookupRef Then modified = True
                    If originalwaybill.Rcpt_Name <> printedwaybill.Rcpt_Name Then modified = True
                    If originalwaybill.Rcpt_Phone1 <> printedwaybill.Rcpt_Phone1 Then modified = True
                    If originalwaybill.Rcpt_Phone2 <> printedwaybill.Rcpt_Phone2 Then modified = True
                    If originalwaybill.Rcpt_Ref <> printedwaybill.Rcpt_Ref Then modified = True
                    If originalwaybill.Rcpt_State <> printedwaybill.Rcpt_State Then modified = True
                    If originalwaybill.Rcpt_Zip <> printedwaybill.Rcpt_Zip Then modified = True
                    If originalwaybill.ReceiverCountryName <> printedwaybill.ReceiverCountryName Then modified = True
                    If originalwaybill.ScanToPrintKey <> printedwaybill.ScanToPrintKey Then modified = True
                    If originalwaybill.Sentby_Login <> printedwaybill.Sentby_Login Then modified = True
                    If originalwaybill.Services <> printedwaybill.Services Then modified = True
                    If originalwaybill.Ship_Date <> printedwaybill.Ship_Date Then modified = True
                    If originalwaybill.Shpr_Acct_No <> printedwaybill.Shpr_Acct_No Then modified = True
                    If originalwaybill.Shpr_Addr1 <> printedwaybill.Shpr_Addr1 Then modified = True
                    If originalwaybill.Shpr_Addr2 <> printedwaybill.Shpr_Addr2 Then modified = True
                    If originalwaybill.Shpr_Addr3 <> printedwaybill.Shpr_Addr3 Then modified = True
                    If originalwaybill.Shpr_City <> printedwaybill.Shpr_City Then modified = True
                    If originalwaybill.Shpr_Company <> printedwaybill.Shpr_Company Then modified = True
                    If originalwaybill.Shpr_ContactID <> printedwaybill.Shpr_ContactID Then modified = True
                    If originalwaybill.Shpr_Country <> printedwaybill.Shpr_Country Then modified = True
                    If originalwaybill.Shpr_Dept <> printedwaybill.Shpr_Dept Then modified = True
                    If originalwaybill.Shpr_Email <> printedwaybill.Shpr_Email Then modified = True
                    If originalwaybill.Shpr_Fax <> printedwaybill.Shpr_Fax Then modified = True
                    If originalwaybill.Shpr_ID <> printedwaybill.Shpr_ID Then modified = True
                    If originalwaybill.Shpr_Name <> printedwaybill.Shpr_Name Then modified = True
                    If originalwaybill.Shpr_Phone1 <> printedwaybill.Shpr_Phone1 Then modified = True
                    If originalwaybill.Shpr_Phone2 <> printedwaybill.Shpr_Phone2 Then modified = True
                    If originalwaybill.Shpr_Ref_No <> printedwaybill.Shpr_Ref_No Then modified = True
                    If originalwaybill.Shpr_State <> printedwaybill.Shpr_State Then modified = True
                    If originalwaybill.Shpr_Zip <> printedwaybill.Shpr_Zip Then modified = True
                    If originalwaybill.Shpt_Volume <> printedwaybill.Shpt_Volume Then modified = True
                    If originalwaybill.Shpt_Weight <> printedwaybill.Shpt_Weight Then modified = True
                    If originalwaybill.Tax <> printedwaybill.Tax Then modified = True
                    If originalwaybill.ThirdParty_Acc_No <> printedwaybill.ThirdParty_Acc_No Then modified = True
                    If originalwaybill.Total_Price <> printedwaybill.Total_Price Then modified = True
                    If originalwaybill.Tracking_DeliveredTo <> printedwaybill.Tracking_DeliveredTo Then modified = True
                    If originalwaybill.Tracking_LastActionDate <> printedwaybill.Tracking_LastActionDate Then modified = True
                    If originalwaybill.Tracking_LastComment <> printedwaybill.Tracking_LastComment Then modified = True
                    If originalwaybill.Tracking_LastLocation <> printedwaybill.Tracking_LastLocation Then modified = True
                    If originalwaybill.Tracking_LastStatus <> printedwaybill.Tracking_LastStatus Then modified = True
                    If originalwaybill.Tracking_Pieces <> printedwaybill.Tracking_Pieces Then modified = True
                    If originalwaybill.Ts <> printedwaybill.Ts Then modified = True
                    If originalwaybill.Validation_Error <> printedwaybill.Validation_Error Then modified = True
                    If originalwaybill.Volume_Unit <> printedwaybill.Volume_Unit Then modified = True
                    If originalwaybill.Waybill_No <> printedwaybill.Waybill_No Then modified = True
                    If originalwaybill.Waybill_Ref <> printedwaybill.Waybill_Ref Then modified = True
                    If originalwaybill.Weight_Unit <> printedwaybill.Weight_Unit Then modified = True
                End If

                If modified = True Then
                    ' The default button is No, so pressing Enter on the prompt cancels the save
                    ' instead of accepting the change.
                    Dim msgresponse As DialogResult = MessageBox.Show(Me, ResourcesHelper.PrintedShipmentModificationConfirmationMessage, _
                                                                      ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, _
                                                                      MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

                    ' Yes re-flags the record as modified after printing, so later saves with this
                    ' flag skip this comparison. No aborts the save.
                    If msgresponse = Windows.Forms.DialogResult.Yes Then
                        ' change flag to 2
                        CurrentRecord.PrintedFlag = [Lib].Enums.PrintedFlag.ModifiedAfterBeingPrinted
                    ElseIf msgresponse = Windows.Forms.DialogResult.No Then
                        Return False
                    End If
                End If
            End If

            ' The recipient's city, country, state and ZIP, together with the product and the
            ' comma-separated services built above, form the request used to resolve the
            ' destination.
            Dim ri = New ResolveAddressRecord() With {
                    .City = CurrentRecord.Rcpt_City,
                    .CountryCode = CurrentRecord.Rcpt_Country,
                    .ProductGroup = CurrentRecord.Product_Group,
                    .ProductType = CurrentRecord.Product,
                    .State = CurrentRecord.Rcpt_State,
                    .ZipCode = CurrentRecord.Rcpt_Zip,
                    .AdditionalServices = CurrentRecord.Services}

            ' The dialog is disposed when the block exits, including on the early Return False
            ' when resolution fails.
            Using frm = New frmResolveAddressCallDialog(Me, ri, False)
                Dim success As Boolean = frm.Execute(True, False)

                If success = True Then
                    ' Dest_Code is set only from a successful resolution. The company product
                    ' lookup and the GST rule below both depend on it.
                    CurrentRecord.Dest_Code = frm.ResolveAddressRecord.Entity

                Else
                    Return False
                End If
            End Using

            ' The product definition is loaded fresh so that its Dutiable value can be overridden
            ' for this destination without touching the bound product list.
            Dim currentproduct = LookupListsService.GetByProductCodeProductRecord(CurrentRecord.Product)

            Dim compproducttype As CompanyProductTypeRecord = LookupListsService.GetCompanyProductTypeRecord(
                CurrentRecord.Dest_Code, CurrentRecord.Product_Group, CurrentRecord.Product)

            ' A company-specific product type for this destination, group and product overrides
            ' the product's default Dutiable value. Both the GST rule and the later invoice
            ' decision see the override.
            If compproducttype IsNot Nothing Then
                currentproduct.Dutiable = compproducttype.Dutiable
            End If

            Dim rule As GstRuleRecord = LookupListsService.GetApplicableGstRule(CurrentRecord, currentproduct)


            ' Only when a GST rule applies do the tax-ID defaults and the additional-properties
            ' form run. Otherwise the record goes straight to the shield step and the save.
            If rule.IsNotNull Then


                Dim acct As AccountRecord = Nothing
                Dim accountlist As List(Of AccountRecord) = _
                    CType(AccountRecordBindingSource.DataSource, List(Of AccountRecord))

                ' This re-reads the bound account list at the same index as the COD check above,
                ' so the tax ID comes from the same selected account.
                If accountlist IsNot Nothing Then
                    acct = accountlist(lstAccounts.SelectedIndex)
                End If

                ' Payment method "P" fills the shipper tax ID from the account, and "C" fills the
                ' consignee tax ID, in each case only when it is still empty. "3" and any other
                ' value leave both tax IDs unchanged.
                Select Case cmbPaymentMethod.SelectedValue
                    Case "3"
                        'do nothing
                    Case "P"
                        If String.IsNullOrEmpty(CurrentRecord.ShipperTaxID) Then
                            CurrentRecord.ShipperTaxID = acct.TaxID
                        End If

                    Case "C"
                        If String.IsNullOrEmpty(CurrentRecord.ConsigneeTaxID) Then
                            CurrentRecord.ConsigneeTaxID = acct.TaxID
                        End If
                End Select

                ' The form type is loaded by name from the rule's AdditionalPropertiesFormName.
                ' Activator.CreateInstance with nonPublic False needs a public parameterless
                ' constructor, and the result must derive from frmAdditionalPropertiesBase.
                Using frm As frmAdditionalPropertiesBase = CType(Activator.CreateInstance(Type.GetType(rule.AdditionalPropertiesFormName), False), _
                    frmAdditionalPropertiesBase)

                    frm.Waybill = CurrentRecord
                    Dim result As DialogResult = frm.ShowDialog(Me)

                    'harvest the updated values from the form
                    If result = Windows.Forms.DialogResult.Cancel Then
                        Return False
                    Else
                        CurrentRecord = frm.Waybill
                    End If
                End Using
            End If

            ' Runs after any additional-properties edits and just before the save dialog is built.
            PerformShieldLogic()

            ' The two checkboxes tell the save dialog whether to also store the shipper and the
            ' consignee, and _IsRoadFreight is passed through unchanged.
            Using frm As New frmSaveWaybillCallDialog(Me, CurrentRecord, chk_SaveShipper.Checked, chk_SaveConsignee.Checked, _IsRoadFreight)
                Dim success As Boolean = frm.Execute(True, False)

                If success Then
                    ' The saved waybill number comes from the dialog's returned record, so a
                    ' number assigned during the save shows up in the title and caption.
                    Dim waybillno As String = frm.WaybillRecord.Waybill_No

                    'update the form title and button caption with the waybill no
                    Me.Text = String.Concat("Shipment Entry (", waybillno, ")")
                    txtWaybillNo.Caption = waybillno
                    ' Clearing the dirty flag only after a successful save means a failed or
                    ' cancelled save leaves the form marked as changed.
                    _IsDirty = False

                    ' The validation error is cleared on the record the binding source currently
                    ' exposes, and the validation-error button is hidden to match.
                    Dim updatedwbr As WaybillRecord = CType(WaybillRecordBindingSource.Current, WaybillRecord)
                    updatedwbr.Validation_Error = ""
                    btnValidationError.Visibility = BarItemVisibility.Never

                    'decide if the commercial invoice is needed/should be prompted for
                    Dim item_requires_commercial_invoice As Boolean = False
                    Dim compproduct As CompanyProductTypeRecord

                    ' The invoice decision needs a destination code, a product and a loaded
                    ' product definition. Without all three, no item-based invoice requirement is
                    ' set.
                    If Not String.IsNullOrEmpty(frm.WaybillRecord.Dest_Code) AndAlso
                        Not String.IsNullOrEmpty(frm.WaybillRecord.Product) AndAlso
                        currentproduct IsNot Nothing Then
                        compproduct = LookupListsService.GetCompanyProductTypeRecord(
                            frm.WaybillRecord.Dest_Code, frm.WaybillRecord.Product_Group, frm.WaybillRecord.Product)
                        ' A Dutiable company product type for the saved destination decides first.
                        ' If it is missing or not Dutiable, the product's own Dutiable value is
                        ' used, which may already carry the override applied before the GST rule.
                        If compproduct IsNot Nothing AndAlso compproduct.Dutiable Then
                            item_requires_commercial_invoice = True
                        Else
                            If currentproduct.Dutiable Then item_requires_commercial_invoice = True
                        End If
                    End If

                    Dim forced_comminv_product_group As Boolean = False
                    ' A setting can force the invoice for every DOM shipment, whether or not the
                    ' goods are dutiable.
                    If SettingsService.GetSettings.AutoGenerateCommercialInvoiceForDOM AndAlso
                        updatedwbr.Product_Group = "DOM" Then forced_comminv_product_group = True

                    If item_requires_commercial_invoice OrElse
                        forced_comminv_product_group Then
                        ' Even when an invoice is required, the form opens only if the caller
                        ' allowed prompting and the CommInv_Prompt setting is on.
                        If PromptCommercialInvoice AndAlso SettingsService.GetSettings().CommInv_Prompt Then
                            Dim invoiceitems As List(Of CommInvoiceItemRecord) = Nothing
                            ' The lookup is by the saved record's ID as a string. The invoice form
                            ' opens only when nothing comes back, so an existing invoice is never
                            ' reopened here.
                            If CommercialInvoiceService.GetByWaybillIDCommInvoiceRecord(CStr(updatedwbr.ID), invoiceitems) Is Nothing Then 'waybill has no invoice attached to it
                                Using frm2 As New frmCommercialInvoice
                                    frm2.Waybill = CType(WaybillRecordBindingSource.Current, WaybillRecord)
                                    frm2.ShowDialog(Me)
                                End Using
                            End If
                        End If
                    End If


                    ' Set only on a successful save, after the invoice step has finished.
                    _updatehappened = True
                End If

                ' Returns the save dialog's result. The dialog is disposed when the Using block
                ' exits after this value is taken.
                Return success
            End Using

        End If
    End Function

#End Region


End Class
