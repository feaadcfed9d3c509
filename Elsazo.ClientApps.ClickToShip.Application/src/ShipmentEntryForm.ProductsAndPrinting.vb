' Handles product choice, dimensional-weight recalculation, address book picks, pickup, commercial
' invoice, saving and printing for the shipment entry form, all working on the waybill returned by
' WaybillRecordBindingSource.Current. Handlers edit that record in place and then call
' ResetCurrentItem so the bound controls show the new values. Changing the product fetches a
' dimensional factor through GetWeightFactor and reruns the per-piece volume calculation before
' the Dimensions XML is rewritten. The save and print buttons refuse printed waybills, call
' SaveWaybill first and print only after it succeeds, in the order label, commercial invoice, item
' report. The _IsDirty flag set by CurrentItemChanged decides whether closing the form offers to
' save.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.Entities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing
Imports Z.ExtensionMethods
Imports DevExpress.XtraBars

Partial Friend Class ShipmentEntryForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region " CLASS VARIABLE "

#End Region

#Region " METHODS "


    ''' <summary>
    ''' Shows the waybill's total price and its currency in the ribbon caption, passed as the first
    ''' and second arguments of the resource format string.
    ''' </summary>
    Private Sub SetPrice()
        Dim p As WaybillRecord
        p = WaybillRecordBindingSource.Current

        txtPrice.Caption = String.Format(ResourcesHelper.ShipmentPricingDetailsMessage, p.Total_Price, p.PriceCurrency)
    End Sub

#End Region

    ''' <summary>
    ''' Cancels the close only when the waybill has unsaved changes, is not yet printed, the user
    ''' answers Yes to saving, and SaveWaybill then returns False; answering No or having a printed
    ''' waybill lets the form close without saving.
    ''' </summary>
    Private Sub ShipmentEntryForm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Waybill As WaybillRecord
        Dim Proceed As Boolean = True

        Waybill = WaybillRecordBindingSource.Current

        'When dirty
        If _IsDirty Then

            'If printed already
            If Waybill.PrintedFlag = [Lib].Enums.PrintedFlag.Printed Then
                ' A printed waybill cannot be saved again, so pending edits are dropped without
                ' asking.
                Proceed = True

                'Save changes?
            ElseIf MessageBox.Show(ResourcesHelper.SaveShipmentChangesConfirmationMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo,
                                   MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Proceed = SaveWaybill(True, True)

            Else
                'Dont Save changes
                Proceed = True
            End If
        End If

        ' Setting Cancel keeps the form open so the user can correct whatever made the save fail.
        If Proceed = False Then
            eventArgs.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Escape goes through Close, so the same dirty check in ShipmentEntryForm_FormClosing runs as
    ''' for any other close.
    ''' </summary>
    Private Sub ShipmentEntryForm_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Reapplies everything that depends on the product: group, services, shield fields, account
    ''' check, the volumetric totals from the stored pieces, and the weight validation rules for the
    ''' current weight unit.
    ''' </summary>
    Private Sub cmbProducts_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbProducts.SelectedIndexChanged
        Dim Waybill As WaybillRecord = WaybillRecordBindingSource.Current
        Dim Settings As SystemSettingRecord = SettingsService.GetSettings()

        ' An index of -1 means no product is selected, so the record is left alone and only the
        ' validation rules below are reset.
        If cmbProducts.SelectedIndex <> -1 Then
            Dim Product As ProductRecord = LookupListsService.GetByProductCodeProductRecord(cmbProducts.SelectedValue)

            ' Product_Group must be set before GetWeightFactor runs below, because both the local
            ' factor and the account factor request use it.
            Waybill.Product_Group = Product.ProductGroup_Code

            'Populate suitable services for the selected product.
            PopulateServices(Product.ProductGroup_Code)

            'Reset the shield fields.
            ResetShieldUILogic()

            'Interlink show shield fields and the product.
            If Settings.ShieldEnabled = True AndAlso Not String.IsNullOrEmpty(Waybill.Services) AndAlso Waybill.Services.Contains("SHIELD", StringComparison.InvariantCultureIgnoreCase) Then
                ' Shield fields are shown again only when the shield feature is on in settings and
                ' the waybill's service string contains SHIELD in any letter case, e.g.
                ' "cod,Shield" qualifies.
                ApplyShieldUILogic()
            End If

            ValidateSelectedAccount()

            ' Pieces are recalculated only when dimensions were already entered; an empty
            ' Dimensions value leaves weight, pieces and volume as they were.
            If Not String.IsNullOrEmpty(Waybill.Dimensions) Then
                Dim DimFactor As Integer
                Dim ItemsArr As List(Of ItemRecord)
                Dim ItmRec As ItemRecord
                Dim ItmTotals As ItemsTotalsRecord

                ' The factor can differ by product group, e.g. an EXP group reads
                ' ExpDimensionalFactor offline, so each piece is recalculated after a product
                ' change.
                DimFactor = GetWeightFactor()


                ItemsArr = WaybillService.ConvertDimensionsXmlToItems(Waybill.Dimensions)

                ' Each ItemRecord is updated by CalculateVolumeWeight using the waybill's weight
                ' unit and the new factor; the totals are then summed from the updated list.
                For i As Integer = 0 To ItemsArr.Count - 1
                    ItmRec = ItemsArr(i)

                    WaybillService.CalculateVolumeWeight(ItmRec, Waybill.Weight_Unit, DimFactor)

                Next

                ItmTotals = WaybillService.CalculateItemsTotals(ItemsArr)

                Waybill.Shpt_Volume = ItmTotals.TotalVolumetricWeight
                Waybill.No_of_Pieces() = ItmTotals.TotalPieces
                Waybill.Chargeable_Weight = ItmTotals.TotalChargeableWeight

                ' Writes the recalculated pieces back so the stored XML matches the new totals.
                Waybill.Dimensions = WaybillService.ConvertItemsToDimensionsXml(ItemsArr, Waybill.Weight_Unit)

                ' Once pieces come from dimensions, weight and piece count are driven by the
                ' items, so the free-text fields are locked.
                txtWeight.Enabled = False
                txtPieces.Enabled = False

            End If

            ' Refreshes the bound controls with the values changed on the record above.
            WaybillRecordBindingSource.ResetCurrentItem()
        End If


        'Reinstate validation.
        If Label1.Text.ToUpper = "KG" Then

            ' Only one product-specific weight rule stays attached per unit: PLX attaches the
            ' letter rule, PDX attaches the document rule, and every other product detaches both.
            ' The else branches always clear the txtWeight error, so for any product at least one
            ' of them runs and the old error message is removed.
            If cmbProducts.SelectedValue = "PLX" Then
                AddHandler txtWeight.Validating, AddressOf ValidationProvider1.RequireWeightPriorityLetterEXPKG
            Else
                RemoveHandler txtWeight.Validating, AddressOf ValidationProvider1.RequireWeightPriorityLetterEXPKG
                ValidationProvider1.SetError(txtWeight, String.Empty)
            End If

            If cmbProducts.SelectedValue = "PDX" Then
                AddHandler txtWeight.Validating, AddressOf ValidationProvider1.RequireWeightPriorityDocExpKG
            Else
                RemoveHandler txtWeight.Validating, AddressOf ValidationProvider1.RequireWeightPriorityDocExpKG
                ValidationProvider1.SetError(txtWeight, String.Empty)
            End If
        End If

        ' Same pairing as the KG block, using the LB versions of the two weight rules.
        If Label1.Text.ToUpper = "LB" Then

            If cmbProducts.SelectedValue = "PLX" Then
                AddHandler txtWeight.Validating, AddressOf ValidationProvider1.RequireWeightPriorityLetterEXPLB
            Else
                RemoveHandler txtWeight.Validating, AddressOf ValidationProvider1.RequireWeightPriorityLetterEXPLB
                ValidationProvider1.SetError(txtWeight, String.Empty)
            End If

            If cmbProducts.SelectedValue = "PDX" Then
                AddHandler txtWeight.Validating, AddressOf ValidationProvider1.RequireWeightPriorityDocExpLB
            Else
                RemoveHandler txtWeight.Validating, AddressOf ValidationProvider1.RequireWeightPriorityDocExpLB
                ValidationProvider1.SetError(txtWeight, String.Empty)
            End If
        End If

        WaybillRecordBindingSource.ResetCurrentItem()

    End Sub

    ''' <summary>
    ''' Bold label plus a validating handler that requires a non-zero customs value;
    ''' MakeCustomsFieldsNonManadatory undoes both.
    ''' </summary>
    Private Sub MakeCustomsFieldsManadatory()
        lblCustomsValue.Font = New System.Drawing.Font(lblCustomsValue.Font, System.Drawing.FontStyle.Bold)
        AddHandler txtCustomsVlu.Validating, AddressOf ValidationProvider1.RequireNonZeroValue
    End Sub

    ''' <summary>
    ''' Besides detaching the rule, clears any error already shown on the field, which removing the
    ''' handler alone would leave visible.
    ''' </summary>
    Private Sub MakeCustomsFieldsNonManadatory()
        lblCustomsValue.Font = New System.Drawing.Font(lblCustomsValue.Font, System.Drawing.FontStyle.Regular)
        RemoveHandler txtCustomsVlu.Validating, AddressOf ValidationProvider1.RequireNonZeroValue
        ValidationProvider1.SetError(txtCustomsVlu, String.Empty)
    End Sub

    ''' <summary>
    ''' Same pattern as the customs pair, applied to the shield amount.
    ''' </summary>
    Private Sub MakeShieldFieldsManadatory()
        lblShieldValue.Font = New System.Drawing.Font(lblShieldValue.Font, System.Drawing.FontStyle.Bold)
        AddHandler txtShieldAmount.Validating, AddressOf ValidationProvider1.RequireNonZeroValue
    End Sub

    ''' <summary>
    ''' Restores regular font, detaches the non-zero rule and clears any error still shown on the
    ''' shield amount.
    ''' </summary>
    Private Sub MakeShieldFieldsNonManadatory()
        lblShieldValue.Font = New System.Drawing.Font(lblShieldValue.Font, System.Drawing.FontStyle.Regular)
        RemoveHandler txtShieldAmount.Validating, AddressOf ValidationProvider1.RequireNonZeroValue
        ValidationProvider1.SetError(txtShieldAmount, String.Empty)
    End Sub

    ''' <summary>
    ''' Makes the goods description required by attaching a must-be-filled rule and bolding its
    ''' label.
    ''' </summary>
    Private Sub MakeGoodsDescriptionFieldsMandatory()
        lblDescription.Font = New System.Drawing.Font(lblDescription.Font, System.Drawing.FontStyle.Bold)
        AddHandler txtShptDescription.Validating, AddressOf ValidationProvider1.RequireToBeFilled
    End Sub

    ''' <summary>
    ''' Reverses MakeGoodsDescriptionFieldsMandatory and clears any pending error on the
    ''' description.
    ''' </summary>
    Private Sub MakeGoodsDescriptionFieldsNonMandatory()
        lblDescription.Font = New System.Drawing.Font(lblDescription.Font, System.Drawing.FontStyle.Regular)
        RemoveHandler txtShptDescription.Validating, AddressOf ValidationProvider1.RequireToBeFilled
        ValidationProvider1.SetError(txtShptDescription, String.Empty)
    End Sub

    ''' <summary>
    ''' Reads the factor from local settings: exactly "EXP" selects ExpDimensionalFactor, and any
    ''' other group, e.g. "DOM" or an empty string, selects DOMDimensionalFactor. Callers trim and
    ''' upper-case the group first, so " exp" also matches.
    ''' </summary>
    Private Function GetLocalWeightFactor(ByVal ProductGroup As String) As Integer
        Dim SetRec As LocalSettingRecord = SettingsService.GetLocalSettings()

        Dim WeightFactor As Integer = 0

        If ProductGroup = "EXP" Then
            WeightFactor = SetRec.ExpDimensionalFactor
        Else
            WeightFactor = SetRec.DOMDimensionalFactor
        End If

        Return WeightFactor
    End Function

    ''' <summary>
    ''' Offline, the factor always comes from local settings. Online, it asks for the factor of the
    ''' account that pays and falls back to local settings when that account is not found or the
    ''' request dialog does not succeed.
    ''' </summary>
    Private Function GetWeightFactor() As Integer

        Dim Waybill As WaybillRecord = WaybillRecordBindingSource.Current

        Dim WgtFactor As Integer = 0

        If IsOffline Then
            WgtFactor = GetLocalWeightFactor(Waybill.Product_Group.Trim.ToUpper)
        Else

            Dim AccNumber As String = String.Empty
            Dim lstAccNoEntity As New List(Of CustomerAccountWeightFactor)
            Dim AccNoEntity As New CustomerAccountWeightFactor
            Dim Account As AccountRecord

            ' P uses the shipper account, C the receiver account and 3 the third-party account;
            ' any other value leaves the account number empty before the lookup.
            Select Case Waybill.Payment_method
                Case "P"
                    AccNumber = Waybill.Shpr_Acct_No
                Case "C"
                    AccNumber = Waybill.Rcpt_Acct_No
                Case "3"
                    AccNumber = Waybill.ThirdParty_Acc_No
            End Select

            'Get entity code from account number.
            Account = AccountService.GetByNumberAccountRecord(AccNumber)


            If Not Account Is Nothing Then

                ' The request carries the account's number and entity plus the waybill's product
                ' group and product, so the factor can vary by product for the same account.
                AccNoEntity.AccountNumber = Account.Number
                AccNoEntity.AccountEntity = Account.Entity
                AccNoEntity.ProductGroup = Waybill.Product_Group
                AccNoEntity.ProductType = Waybill.Product

                lstAccNoEntity.Add(AccNoEntity)
                'Call get dimansional weigt factor based on a given account.
                Using form As New frmGetCustomerAccountWeightFactorCallDialog(Me, lstAccNoEntity)
                    If form.Execute(True, True) Then
                        ' Only one request was added to the list, so the first result is the one
                        ' for this account.
                        WgtFactor = form.CustomerAccountsWeightFactors(0).WeightFactor
                    Else
                        WgtFactor = GetLocalWeightFactor(Waybill.Product_Group.Trim.ToUpper)
                    End If
                End Using
            Else
                WgtFactor = GetLocalWeightFactor(Waybill.Product_Group.Trim.ToUpper)
            End If
        End If

        Return WgtFactor

    End Function

    ''' <summary>
    ''' Opens the pieces dialog on the current dimensions with a freshly fetched factor; on OK its
    ''' totals replace volume, pieces, chargeable weight, gross weight and the dimensions XML, while
    ''' Cancel changes nothing.
    ''' </summary>
    Private Sub lblTotalVolume_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblTotalVolume.LinkClicked

        Dim Waybill As WaybillRecord = WaybillRecordBindingSource.Current
        Dim DimFactor As Integer = GetWeightFactor()

        'Open the pieces form.
        Using frm As New frmPieces
            frm.DimensionsXML = Waybill.Dimensions
            frm.DimensionalFactor = DimFactor
            frm.WeightUnit = Waybill.Weight_Unit

            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                Waybill.Shpt_Volume = frm.ItemsTotals.TotalVolumetricWeight
                Waybill.No_of_Pieces() = frm.ItemsTotals.TotalPieces
                Waybill.Chargeable_Weight = frm.ItemsTotals.TotalChargeableWeight

                Waybill.Dimensions = frm.DimensionsXML

                ' Gross weight is also taken from the pieces, so the weight shown matches the
                ' summed items.
                Waybill.Shpt_Weight = frm.ItemsTotals.TotalGrossWeight

                ' Weight and pieces are locked only when the dialog reports that pieces were keyed
                ' in; otherwise the fields stay editable.
                If frm.PiecesKeyedIn = True Then
                    txtWeight.Enabled = False
                    txtPieces.Enabled = False
                End If

                WaybillRecordBindingSource.ResetCurrentItem()
            End If

        End Using

    End Sub

    ''' <summary>
    ''' Lets the user choose a shipper from the address book entries of the account selected in
    ''' lstAccounts, then copies that entry onto the shipper fields of the current waybill,
    ''' including account number, contact, department and both phones.
    ''' </summary>
    Private Sub lblShprName_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblShprName.LinkClicked
        Dim AddressBook As AddressBookFlatRecord
        Dim ShipperWaybillRec As WaybillRecord

        Using SearchForm As New frmAddressBookSelection
            SearchForm.ShowShipperAddressesOnly = True
            SearchForm.AccountNumber = lstAccounts.SelectedValue
            If SearchForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                AddressBook = SearchForm.SelectedAddressBook
                If Not AddressBook Is Nothing Then
                    ShipperWaybillRec = WaybillRecordBindingSource.Current

                    ShipperWaybillRec.Shpr_Acct_No = AddressBook.AccountNumber
                    ShipperWaybillRec.Shpr_ID = AddressBook.ID
                    ShipperWaybillRec.Shpr_Company = AddressBook.CompanyName
                    ShipperWaybillRec.Shpr_Name = AddressBook.ContactName
                    ShipperWaybillRec.Shpr_Addr1 = AddressBook.Address
                    ShipperWaybillRec.Shpr_City = AddressBook.City
                    ShipperWaybillRec.Shpr_Zip = AddressBook.PostCode
                    ShipperWaybillRec.Shpr_State = AddressBook.State
                    ShipperWaybillRec.Shpr_Country = AddressBook.Country
                    ShipperWaybillRec.Shpr_Fax = AddressBook.Fax
                    ShipperWaybillRec.Shpr_Email = AddressBook.Email

                    ShipperWaybillRec.Shpr_ContactID = AddressBook.ContactID
                    ShipperWaybillRec.Shpr_Dept = AddressBook.DepartmentName

                    ShipperWaybillRec.Shpr_Phone1 = AddressBook.Telephone
                    ShipperWaybillRec.Shpr_Phone2 = AddressBook.ContactPhone

                    ' The edited record is set again as the data source before the refresh so the
                    ' bound controls read the new shipper values.
                    WaybillRecordBindingSource.DataSource = ShipperWaybillRec

                    WaybillRecordBindingSource.ResetCurrentItem()
                    ' The email text box is also written directly, in addition to the refresh
                    ' above.
                    _txtShprInfo_13.Text = AddressBook.Email
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Lets the user choose a consignee from all address book entries and copies it onto the
    ''' receiver fields. The company name goes to Rcpt_Name and the contact name to Rcpt_Co_Dept.
    ''' </summary>
    Private Sub lblConsName_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblConsName.LinkClicked
        Dim AddressBook As AddressBookFlatRecord
        Dim ConsigneeWaybillRec As WaybillRecord

        Using SearchForm As New frmAddressBookSelection
            SearchForm.ShowShipperAddressesOnly = False
            If SearchForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                AddressBook = SearchForm.SelectedAddressBook
                If Not AddressBook Is Nothing Then
                    ConsigneeWaybillRec = WaybillRecordBindingSource.Current

                    ConsigneeWaybillRec.Rcpt_ID = AddressBook.ID
                    ConsigneeWaybillRec.Rcpt_ContactID = AddressBook.ContactID
                    ConsigneeWaybillRec.Rcpt_Name = AddressBook.CompanyName
                    ConsigneeWaybillRec.Rcpt_Co_Dept = AddressBook.ContactName
                    ConsigneeWaybillRec.Rcpt_Addr1 = AddressBook.Address
                    ConsigneeWaybillRec.Rcpt_City = AddressBook.City
                    ConsigneeWaybillRec.Rcpt_Zip = AddressBook.PostCode
                    ConsigneeWaybillRec.Rcpt_State = AddressBook.State
                    ConsigneeWaybillRec.Rcpt_Country = AddressBook.Country
                    ConsigneeWaybillRec.Rcpt_Fax = AddressBook.Fax
                    ConsigneeWaybillRec.Rcpt_Email = AddressBook.Email
                    ConsigneeWaybillRec.Rcpt_ContactID = AddressBook.ContactID
                    ConsigneeWaybillRec.Rcpt_Phone1 = AddressBook.Telephone
                    ConsigneeWaybillRec.Rcpt_Phone2 = AddressBook.ContactPhone
                    ConsigneeWaybillRec.Rcpt_LookupRef = AddressBook.Reference

                    WaybillRecordBindingSource.ResetCurrentItem()
                    ' If no product is chosen yet, the first one is selected so the waybill has a
                    ' product once a consignee is set.
                    If cmbProducts.SelectedIndex < 0 Then
                        cmbProducts.SelectedIndex = 0
                    End If

                End If
            End If
        End Using

    End Sub

    ''' <summary>
    ''' SaveWaybill must succeed before the pickup dialog opens; the dialog gets the waybill ID and
    ''' a one-item list holding that waybill.
    ''' </summary>
    Private Sub btnPickup_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnPickup.ItemClick

        If SaveWaybill(False, False) = False Then
            Exit Sub
        End If

        Dim Waybill As WaybillRecord
        Dim WaybillArr As List(Of WaybillRecord)

        Waybill = WaybillRecordBindingSource.Current

        WaybillArr = New List(Of WaybillRecord)
        WaybillArr.Add(Waybill)

        Using frm As New frmPickup
            frm.WaybillID = Waybill.ID
            frm.Waybills = WaybillArr

            'Check whether the waybill is already part of a pickup.
            If Waybill.Pickup_ID <> 0 Then
                If MessageBox.Show(ResourcesHelper.ExistingPickupForWaybillConfirmationMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    frm.ShowDialog(Me)
                    Exit Sub
                End If
            Else
                frm.ShowDialog(Me)
                Exit Sub
            End If

        End Using

    End Sub

    ''' <summary>
    ''' Opens the commercial invoice dialog after a successful save, but only when the shipment
    ''' qualifies and the CommInv_Prompt setting is on.
    ''' </summary>
    Private Sub btnCommercialInvoice_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCommercialInvoice.ItemClick

        If SaveWaybill(False, False) = False Then
            Exit Sub
        End If

        Dim Waybill As WaybillRecord
        Dim Product As ProductRecord
        Dim AllowCommercialInvoice As Boolean = False

        Waybill = WaybillRecordBindingSource.Current
        Product = LookupListsService.GetByProductCodeProductRecord(Waybill.Product)


        ' A shipment qualifies when destination and product are both set, the product is found,
        ' and either its company product type for that destination and group is dutiable or the
        ' product itself is dutiable.
        If Not String.IsNullOrEmpty(Waybill.Dest_Code) AndAlso Not String.IsNullOrEmpty(Waybill.Product) AndAlso Not Product Is Nothing Then
            Dim CoProdType As CompanyProductTypeRecord
            CoProdType = LookupListsService.GetCompanyProductTypeRecord(Waybill.Dest_Code, Waybill.Product_Group, Waybill.Product)
            If Not CoProdType Is Nothing AndAlso CoProdType.Dutiable = True Then
                AllowCommercialInvoice = True
            ElseIf Product.Dutiable = True Then
                AllowCommercialInvoice = True
            End If
        End If

        Dim AutoGenerateCommerInvoice As Boolean = False

        ' Domestic shipments also qualify when auto-generation for DOM is enabled, e.g. a
        ' non-dutiable DOM product with that setting on still opens the dialog.
        If SettingsService.GetSettings().AutoGenerateCommercialInvoiceForDOM = True AndAlso Waybill.Product_Group = "DOM" Then
            AutoGenerateCommerInvoice = True
        End If

        If AllowCommercialInvoice = True OrElse AutoGenerateCommerInvoice = True Then
            If SettingsService.GetSettings().CommInv_Prompt = True Then
                Using frm As New frmCommercialInvoice
                    frm.Waybill = WaybillRecordBindingSource.Current
                    frm.ShowDialog(Me)
                End Using
            End If
        End If


    End Sub

    ''' <summary>
    ''' Marks the form dirty; ShipmentEntryForm_FormClosing reads the flag to decide whether to
    ''' offer saving.
    ''' </summary>
    Private Sub CurrentItemChanged(ByVal sender As Object, e As EventArgs)
        _IsDirty = True
    End Sub

    ''' <summary>
    ''' Saves, prints what the settings ask for, then starts a blank waybill on the same form.
    ''' </summary>
    Private Sub btnSaveAndNew_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSaveAndNew.ItemClick

        Dim Waybill As WaybillRecord
        Waybill = WaybillRecordBindingSource.Current

        ' Printed waybills are read-only, so saving is refused before any validation or printing
        ' runs.
        If Waybill.PrintedFlag = [Lib].Enums.PrintedFlag.Printed Then
            MessageBox.Show(Me, ResourcesHelper.PrintedShipmentCannotBeModifiedMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        ' Settings are read once before saving, and that same record decides every print step
        ' below.
        Dim s As SystemSettingRecord = SettingsService.GetSettings()

        If SaveWaybill(True, True) Then

            If s.PrintUponSaving Then
                PrintWaybill(True)
            End If

            ' Print Commercial Invoice
            If s.AlwaysPrintCommInvoice Then
                PrintCommercialInvoice(True)
            End If

            ' Items are printed on save only when item printing is enabled and printing items on
            ' save is also on.
            If s.EnableItemPrinting AndAlso s.PrintItemsUpOnSaving Then
                PrintItems(True)
            End If

            ' After the new waybill starts, the services list and the COD, customs and shield
            ' amounts are reset to empty and zero.
            NewWaybill()
            lstServices.Items.Clear()
            txtCODVlu.Text = "0"
            txtCustomsVlu.Text = "0"
            txtShieldAmount.Text = "0"

            Dim eventArgs As New EventArgs
            ' Runs the consignee country handler again so the rules that depend on the country are
            ' applied to the new blank waybill.
            cmbCnsgnCountry_SelectedIndexChanged(cmbCnsgnCountry, eventArgs)
            eventArgs = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Same save and print sequence as btnSaveAndNew, then closes the form; the form stays open if
    ''' SaveWaybill fails.
    ''' </summary>
    Private Sub btnSaveAndClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSaveAndClose.ItemClick

        Dim Waybill As WaybillRecord
        Waybill = WaybillRecordBindingSource.Current

        If Waybill.PrintedFlag = [Lib].Enums.PrintedFlag.Printed Then
            MessageBox.Show(Me, ResourcesHelper.PrintedShipmentCannotBeModifiedMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim s As SystemSettingRecord = SettingsService.GetSettings()

        If SaveWaybill(True, True) Then

            If s.PrintUponSaving Then
                PrintWaybill(True)
            End If

            ' Print Commercial Invoice
            If s.AlwaysPrintCommInvoice Then
                PrintCommercialInvoice(True)
            End If

            If s.EnableItemPrinting AndAlso s.PrintItemsUpOnSaving Then
                PrintItems(True)
            End If

            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Same save and print sequence as the other save buttons, leaving the waybill open for more
    ''' edits.
    ''' </summary>
    Private Sub btnSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSave.ItemClick

        Dim Waybill As WaybillRecord
        Waybill = WaybillRecordBindingSource.Current

        If Waybill.PrintedFlag = [Lib].Enums.PrintedFlag.Printed Then
            MessageBox.Show(Me, ResourcesHelper.PrintedShipmentCannotBeModifiedMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim s As SystemSettingRecord = SettingsService.GetSettings()

        If SaveWaybill(True, True) Then

            If s.PrintUponSaving Then
                PrintWaybill(True)
            End If

            ' Print Commercial Invoice
            If s.AlwaysPrintCommInvoice Then
                PrintCommercialInvoice(True)
            End If

            If s.EnableItemPrinting AndAlso s.PrintItemsUpOnSaving Then
                PrintItems(True)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Printing always saves first and always prints the label, unlike the save buttons where label
    ''' printing depends on PrintUponSaving.
    ''' </summary>
    Private Sub btnPrint_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnPrint.ItemClick
        Dim Waybill As WaybillRecord

        Waybill = WaybillRecordBindingSource.Current

        ' Refusing a second print keeps each waybill label printed once from this screen.
        If Waybill.PrintedFlag = [Lib].Enums.PrintedFlag.Printed Then
            MessageBox.Show(Me, ResourcesHelper.PrintedShipmentCannotBeReprintedMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim s As SystemSettingRecord = SettingsService.GetSettings()

        If SaveWaybill(True, True) Then

            PrintWaybill(True)

            ' Print Commercial Invoice
            If s.AlwaysPrintCommInvoice Then
                PrintCommercialInvoice(True)
            End If

            ' Here items print whenever item printing is enabled; the save buttons also require
            ' PrintItemsUpOnSaving.
            If s.EnableItemPrinting Then
                PrintItems(True)
            End If

            If _ClearScreenAfterPrinting Then
                'Setcountrylist does not set UIPropertyValue for consignee country.
                'So, avoid clearing after save directly
                NewWaybill()
                ' The flag is a one-shot request: it clears the screen after this print and is
                ' then reset, so the next print does not clear it.
                _ClearScreenAfterPrinting = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' Builds the commercial invoice report from the invoice stored for this waybill and sends it
    ''' to the manifest printer, either printing directly or opening a preview. Nothing happens if
    ''' no invoice exists for the waybill.
    ''' </summary>
    Private Sub PrintCommercialInvoice(ByVal PrintDirect As Boolean)

        Dim Waybill As WaybillRecord
        Dim CommInvoice As CommInvoiceRecord = Nothing
        Dim CommInvoiceItem As List(Of CommInvoiceItemRecord) = Nothing

        Waybill = WaybillRecordBindingSource.Current
        'Get the waybill record

        CommInvoice = CommercialInvoiceService.GetByWaybillIDCommInvoiceRecord(Waybill.ID, CommInvoiceItem) 'Get the commercial invoice record

        ' The report is built from the returned invoice and the CommInvoiceItem variable as it
        ' stands after the lookup call.
        If Not CommInvoice Is Nothing Then
            'Create report
            Dim NewReport As XtraReport = WaybillService.GetCommInvoiceReport(CommInvoice, CommInvoiceItem)


            NewReport.PrinterName = SettingsService.GetSettings.Manifest_Printer


            ' Copies are set when printing starts, through CommercialInvoiceReportOnStartPrint,
            ' rather than on the report itself.
            AddHandler NewReport.PrintingSystem.StartPrint, New DevExpress.XtraPrinting.PrintDocumentEventHandler(AddressOf CommercialInvoiceReportOnStartPrint)

            If PrintDirect Then
                NewReport.Print()
            Else
                NewReport.ShowPreviewDialog()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Prints the item report for the current waybill on the item printer; if the service returns
    ''' no report, nothing is printed or previewed.
    ''' </summary>
    Private Sub PrintItems(ByVal PrintDirect As Boolean)
        Dim NewReport As XtraReport = WaybillService.GetItemReport(WaybillRecordBindingSource.Current)

        If Not NewReport Is Nothing Then

            ' Get the local settings and set the printer to print the item.
            NewReport.PrinterName = SettingsService.GetSettings.ItemPrinter

            If PrintDirect Then
                NewReport.Print()
            Else
                NewReport.ShowPreviewDialog()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Prints the waybill label on the waybill printer. With PrintDirect and the Print_Prompt
    ''' setting on, the user must confirm first, and No skips printing; the preview path never asks.
    ''' </summary>
    Sub PrintWaybill(ByVal PrintDirect As Boolean)

        Dim Waybill As WaybillRecord
        Dim Setting As SystemSettingRecord

        Waybill = WaybillRecordBindingSource.Current
        Setting = SettingsService.GetSettings()

        ' Create Report
        Dim NewReport = WaybillService.GetWaybillReport(Waybill)

        If Not NewReport Is Nothing Then

            ' Hooks the start of printing so that PrintDocument_EndPrint is attached to the
            ' document before the job runs.
            AddHandler NewReport.PrintingSystem.StartPrint, New DevExpress.XtraPrinting.PrintDocumentEventHandler(AddressOf ReportOnStartPrint)

            ' Get the local settings and set the printer to print the label.
            NewReport.PrinterName = Setting.Waybill_Printer

            If PrintDirect Then
                If SettingsService.GetSettings.Print_Prompt Then
                    If MessageBox.Show(ResourcesHelper.LabelPrintingConfirmationMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If

                NewReport.Print()
            Else
                NewReport.ShowPreviewDialog()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Sets the copy count from settings, e.g. a value of 3 prints three copies; CShort throws an
    ''' OverflowException for values outside the Short range.
    ''' </summary>
    Private Sub CommercialInvoiceReportOnStartPrint(ByVal sender As Object, ByVal e As DevExpress.XtraPrinting.PrintDocumentEventArgs)
        e.PrintDocument.PrinterSettings.Copies = CShort(SettingsService.GetSettings().CommercialInvoice_Copies)
    End Sub

    ''' <summary>
    ''' Attaches PrintDocument_EndPrint to this print job's EndPrint event, so it runs once the
    ''' label has printed.
    ''' </summary>
    Private Sub ReportOnStartPrint(ByVal sender As Object, ByVal e As DevExpress.XtraPrinting.PrintDocumentEventArgs)
        AddHandler e.PrintDocument.EndPrint, New Printing.PrintEventHandler(AddressOf PrintDocument_EndPrint)
    End Sub

End Class
