' Quotes shipping rates for a chosen customer account and destination, then lets the user save the
' rates as a quotation or start a shipment from one of them. On load it fills fields with lookup
' lists and settings and binds them to the combos. It then attaches the account and destination
' change handlers and runs each once, so the origin fields and the product and service lists start
' out filled. The OK action turns the checked products into RateResult rows, sends one rate
' request per row through a progress dialog, and writes the returned amounts back into the grid.
' The checked-list indices point into _FilteredProducts and _FilteredServices, and the quotation
' save and the grid double-click both build their records from _RateResults.
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports System.Linq
Imports Elsazo.ClientApps.Lib.Framework
Imports Elsazo.ClientApps.ClicktoShip.DBs

Public Class frmCalculateRate
#Region "variables"
    ''' <summary>
    ''' Bound to cmbAccounts, so cmbAccounts.SelectedIndex indexes this list directly when the rate
    ''' requests take their account number.
    ''' </summary>
    Dim _Accounts As List(Of AccountRecord) = Nothing
    ''' <summary>
    ''' Full country list. cmbDestinationCountries is bound to a copy in the same order, so its
    ''' SelectedIndex also indexes this list.
    ''' </summary>
    Dim _Countries As List(Of CountryRecord) = Nothing

    Dim _AddressBook As AddressBookRecord = Nothing
    ''' <summary>
    ''' Passed with the account number when the address book is loaded. The grid double-click later
    ''' takes the default department contact from it.
    ''' </summary>
    Dim _Contacts As List(Of DepartmentContactRecord) = Nothing

    Dim _WeightUnits As List(Of WeightUnitRecord) = Nothing

    Dim _Products As List(Of ProductRecord) = Nothing
    Dim _Services As List(Of ServiceRecord) = Nothing
    Dim _Currencies As List(Of CurrencyRecord) = Nothing
    Dim _Settings As SystemSettingRecord = Nothing

    ''' <summary>
    ''' Subset of _Products for the current product group, in the same order as the clbProducts
    ''' entries, so a checked index of that list is an index here.
    ''' </summary>
    Dim _FilteredProducts As List(Of ProductRecord) = Nothing
    ''' <summary>
    ''' Subset of _Services for the current product group, in the same order as the clbServices
    ''' entries, so ItemCheck and CheckedIndices positions index it directly.
    ''' </summary>
    Dim _FilteredServices As List(Of ServiceRecord) = Nothing

    ''' <summary>
    ''' One row per checked product from the last OK action. It feeds the grid, the quotation
    ''' details and the shipment built on double-click.
    ''' </summary>
    Dim _RateResults As List(Of RateResult) = Nothing
    ''' <summary>
    ''' Stays Nothing until the pieces dialog returns OK, and the pieces branch of the OK action
    ''' exits while it is Nothing.
    ''' </summary>
    Dim _Items As List(Of ItemRecord) = Nothing
#End Region

    Private Sub frmCalculateRate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Settings must be loaded before BindDefaultSettings and the default currency selections,
        ' which read _Settings.
        LoadSettings()
        ' Countries are loaded before any binding because the account handler looks up the origin
        ' country name in _Countries.
        LoadCountries()
        LoadProducts()
        LoadServices()
        LoadCurrencies()
        LoadAccounts()
        BindAccounts()
        BindDestinationCountries()
        BindCODCurrencies()
        BindInsuranceCurrencies()
        LoadWeightUnits()
        BindWeightUnits()
        LoadSettings()
        BindDefaultSettings()
        ' The first account is selected while the change handlers are still detached, so setting
        ' it starts no address-book load.
        cmbAccounts.SelectedIndex = 0
        DisableOriginControls()
        ValidationProvider1.AddHandlers()
        cmbAccounts.Focus()
        ' The handlers are attached only after every data source is bound, so the binding itself
        ' raises no change events. They are then called directly with Nothing arguments. The
        ' account handler runs first because the destination handler reads txtOriginCountry to
        ' decide DOM or EXP.
        AddHandler cmbAccounts.SelectedIndexChanged, AddressOf cmbAccounts_SelectedIndexChanged
        AddHandler cmbDestinationCountries.SelectedIndexChanged, AddressOf cmbDestinationCountries_SelectedIndexChanged
        cmbAccounts_SelectedIndexChanged(Nothing, Nothing)
        cmbDestinationCountries_SelectedIndexChanged(Nothing, Nothing)
        ' Starts in single-weight mode, so the weight box is enabled and the items button is
        ' disabled.
        rbWeight.Checked = True
        rbPieces.Checked = False
        ' The save and print buttons stay disabled until a rate calculation succeeds, because the
        ' quotation is built from its results.
        bbiSaveAsQuotation.Enabled = False
        biiSaveAsQuotationPrint.Enabled = False
        lnkSavedQuotation.Enabled = False
        SelectDefaultCODCurrency()
        SelectDefaultInsuranceCurrency()
        ' The COD and insurance fields stay disabled until the CODS or INSR service is checked in
        ' clbServices.
        txtCODAmount.Enabled = False
        txtInsuranceAmount.Enabled = False
        cmbCODCurrency.Enabled = False
        cmbInsuranceCurrency.Enabled = False
    End Sub

#Region "Default Settings"

    Private Sub LoadSettings()
        _Settings = SettingsService.GetSettings()
    End Sub

    Private Sub BindDefaultSettings()
        ' Default_Wgt is read through .Value, so the setting has to hold a weight for the form to
        ' load.
        nudWeight.Value = _Settings.Default_Wgt.Value
        cmbWeightUnits.SelectedValue = _Settings.Default_Unit
    End Sub

#End Region

#Region "Accounts"

    Private Sub LoadAccounts()
        _Accounts = AccountService.GetAllAccountRecords(Nothing)
    End Sub

    Private Sub BindAccounts()
        ' With "Number" as DisplayMember, cmbAccounts.Text holds the account number. The
        ' address-book lookup and GetByNumberAccountRecord both rely on that text.
        cmbAccounts.DataSource = _Accounts
        cmbAccounts.DisplayMember = "Number"
        cmbAccounts.ValueMember = "ID"
        cmbAccounts.Refresh()
    End Sub

#End Region
#Region "Countries"
    Private Sub LoadCountries()
        _Countries = LookupListsService.GetAllCountryRecords(Nothing)
    End Sub

    Private Sub BindDestinationCountries()
        ' The combo gets a copy of the list, so its list stays separate from _Countries while
        ' keeping the same order for index lookups.
        Dim lstCountries As New List(Of CountryRecord)
        lstCountries.AddRange(_Countries)
        cmbDestinationCountries.DataSource = lstCountries
        cmbDestinationCountries.DisplayMember = "Country_Name"
        cmbDestinationCountries.ValueMember = "ID"
        cmbDestinationCountries.Refresh()
    End Sub

#End Region

#Region "Currencies"
    Private Sub LoadCurrencies()
        _Currencies = LookupListsService.GetAllCurrencyRecords("ID")
    End Sub

    Private Sub BindCODCurrencies()
        Dim lstCurrencies As New List(Of CurrencyRecord)
        ' Each currency combo gets its own list. Two combos bound to the same list would share one
        ' CurrencyManager position, and picking a COD currency would also move the insurance
        ' currency.
        lstCurrencies.AddRange(_Currencies)
        cmbCODCurrency.DataSource = lstCurrencies
        cmbCODCurrency.DisplayMember = "ID"
        cmbCODCurrency.ValueMember = "ID"
        cmbCODCurrency.Refresh()
    End Sub

    Private Sub BindInsuranceCurrencies()
        Dim lstCurrencies As New List(Of CurrencyRecord)
        lstCurrencies.AddRange(_Currencies)
        cmbInsuranceCurrency.DataSource = lstCurrencies
        cmbInsuranceCurrency.DisplayMember = "ID"
        cmbInsuranceCurrency.ValueMember = "ID"
        cmbInsuranceCurrency.Refresh()
    End Sub

    Private Sub SelectDefaultCODCurrency()
        ' Selection works by ValueMember "ID", so the default currency setting must hold a
        ' currency ID.
        cmbCODCurrency.SelectedValue = _Settings.Default_Currency
    End Sub
    Private Sub SelectDefaultInsuranceCurrency()
        cmbInsuranceCurrency.SelectedValue = _Settings.Default_Currency
    End Sub
#End Region


    Private Sub LoadAddressBook()
        ' The account number comes from the combo's displayed text.
        _AddressBook = AddressBookService.GetByAccountNumberAddressBookRecord(cmbAccounts.Text, _Contacts)
    End Sub

    Private Sub BindAddressBook()
        ' The address book holds only a country code. The matching country name is shown, and the
        ' Tag keeps the code itself.
        txtOriginCountry.Text = (_Countries.Find(Function(Record As CountryRecord) Record.ID = _AddressBook.Country_Code)).Country_Name
        txtOriginCountry.Tag = _AddressBook.Country_Code
        txtOriginCity.Text = _AddressBook.City
        txtOriginZipCode.Text = _AddressBook.Post_Code
        txtOriginState.Text = _AddressBook.State
    End Sub

#Region "Weight units"

    Private Sub LoadWeightUnits()
        _WeightUnits = LookupListsService.GetAllWeightUnitRecords()
    End Sub
    Private Sub BindWeightUnits()
        cmbWeightUnits.DataSource = _WeightUnits
        cmbWeightUnits.DisplayMember = "UnitName"
        ' UnitName serves as both display and value, so SelectedValue gives the unit name. The
        ' default unit setting and RateResult.WeightUnit both use that name.
        cmbWeightUnits.ValueMember = "UnitName"
        cmbWeightUnits.Refresh()
    End Sub

#End Region

#Region "Product Types"

    Private Sub LoadProducts()
        _Products = LookupListsService.GetAllProducts()
    End Sub

    Private Sub FilterProducts(ByVal ProductGroup As String)
        _FilteredProducts = New List(Of ProductRecord)
        ' ProductGroup is the "DOM" or "EXP" value worked out by the destination handler.
        _FilteredProducts.AddRange(_Products.FindAll(Function(Record As ProductRecord) Record.ProductGroup_Code = ProductGroup))
    End Sub

    Private Sub BindProducts()
        'reset checked list box
        clbProducts.Items.Clear()
        ' Items are added in _FilteredProducts order and unchecked. The OK action maps
        ' clbProducts.CheckedIndices back through that order.
        For Each obj As ProductRecord In _FilteredProducts
            clbProducts.Items.Add(String.Format("{0} ({1})", obj.Product_Description, obj.Product_Code), False)
        Next
    End Sub

#End Region

#Region "Services"

    Private Sub LoadServices()
        _Services = LookupListsService.GetAllServiceRecords()
    End Sub

    Private Sub FilterServices(ByVal ProductGroup As String)
        _FilteredServices = New List(Of ServiceRecord)
        ' Services match on Product_Group, while products match on ProductGroup_Code.
        _FilteredServices.AddRange(_Services.FindAll(Function(Record As ServiceRecord) Record.Product_Group = ProductGroup))
    End Sub

    Private Sub BindServices()
        'reset checked list box
        clbServices.Items.Clear()
        For Each obj As ServiceRecord In _FilteredServices
            clbServices.Items.Add(obj.ServiceName, False)
        Next
    End Sub

    ''' <summary>
    ''' Attached only inside the destination handler. ItemCheck is raised before the check state
    ''' changes, so the code reads e.NewValue instead of the list's current state.
    ''' </summary>
    Private Sub clbServices_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)
        If e.NewValue = CheckState.Checked Then
            Dim SelectedServiceRecord As ServiceRecord = _FilteredServices(e.Index)
            ' Checking the service with code CODS enables the COD amount and currency fields and
            ' adds the amount's validation.
            If SelectedServiceRecord.Service.Trim().Equals("CODS", System.StringComparison.InvariantCultureIgnoreCase) Then
                txtCODAmount.Enabled = True
                cmbCODCurrency.Enabled = True
                AddHandler txtCODAmount.Validating, AddressOf txtCODAmount_Validating
            End If
            If SelectedServiceRecord.Service.Trim().Equals("INSR", System.StringComparison.InvariantCultureIgnoreCase) Then
                txtInsuranceAmount.Enabled = True
                cmbInsuranceCurrency.Enabled = True
                AddHandler txtInsuranceAmount.Validating, AddressOf txtInsuranceAmount_Validating
            End If

        Else
            Dim SelectedServiceRecord As ServiceRecord = _FilteredServices(e.Index)
            ' Unchecking a service disables its fields and removes its validation. Any error icon
            ' already shown is cleared so it does not stay beside a disabled field.
            If SelectedServiceRecord.Service.Trim().Equals("CODS", System.StringComparison.InvariantCultureIgnoreCase) Then
                txtCODAmount.Enabled = False
                cmbCODCurrency.Enabled = False
                RemoveHandler txtCODAmount.Validating, AddressOf txtCODAmount_Validating
                ValidationProvider1.SetError(txtCODAmount, String.Empty)
            End If
            If SelectedServiceRecord.Service.Trim().Equals("INSR", System.StringComparison.InvariantCultureIgnoreCase) Then
                txtInsuranceAmount.Enabled = False
                cmbInsuranceCurrency.Enabled = False
                RemoveHandler txtInsuranceAmount.Validating, AddressOf txtInsuranceAmount_Validating
                ValidationProvider1.SetError(txtInsuranceAmount, String.Empty)
            End If
        End If
    End Sub

    Private Sub txtCODAmount_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCODAmount.Validating
        ' All three checks run on the same CancelEventArgs, so a blank, non-numeric or zero amount
        ' keeps the focus in the field.
        ValidationProvider1.RequireToBeFilled(sender, e)
        ValidationProvider1.RequireNumeric(sender, e)
        ValidationProvider1.RequireNonZeroValue(sender, e)
    End Sub

    ''' <summary>
    ''' Insurance is checked for being filled and numeric only, so an amount of 0 passes.
    ''' </summary>
    Private Sub txtInsuranceAmount_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ValidationProvider1.RequireToBeFilled(sender, e)
        ValidationProvider1.RequireNumeric(sender, e)
    End Sub

#End Region

    Private Sub BindRateResults()
        ' DataSource is reassigned to the current list and then refreshed, so values written into
        ' existing RateResult objects appear in the grid.
        grdRates.DataSource = _RateResults
        grdRates.RefreshDataSource()
    End Sub


    Private Sub cmbAccounts_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The address book is reloaded from the selected account's number, and the origin text
        ' boxes are rewritten from it.
        LoadAddressBook()
        BindAddressBook()
    End Sub

    Private Sub DisableOriginControls()
        txtOriginCountry.Enabled = False
        txtOriginCity.Enabled = False
        txtOriginZipCode.Enabled = False
        txtOriginState.Enabled = False
    End Sub

    Private Sub cmbDestinationCountries_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' SelectedIndex is -1 when nothing is selected. The whole update is then skipped.
        If cmbDestinationCountries.SelectedIndex <> -1 Then
            ' Changing the destination clears the city, zip and state and disables both city and
            ' zip. Only one of them is enabled again below.
            txtDestinationCity.Text = String.Empty
            txtDestinationZipCode.Text = String.Empty
            txtDestinationState.Text = String.Empty
            txtDestinationCity.Enabled = False
            txtDestinationZipCode.Enabled = False
            'Pc_Mask
            Dim SelectedCountry As CountryRecord = _Countries(cmbDestinationCountries.SelectedIndex)
            ' A PcMask of "NONE" marks a country without postal codes. For it the city becomes the
            ' required, enabled field; for any other mask the zip code does.
            If SelectedCountry.PcMask.Trim().ToUpper() = "NONE" Then
                'The font will be Bold;
                llDestinationCity.Font = New Font(llDestinationCity.Font, FontStyle.Bold)
                lblDestinationZipCode.Font = New Font(lblDestinationZipCode.Font, FontStyle.Regular)
                ' The city gets the required-field handler and the zip loses it. Tag is set to 1
                ' on the required field and 0 on the other.
                AddHandler txtDestinationCity.Validating, AddressOf ValidationProvider1.RequireToBeFilled
                RemoveHandler txtDestinationZipCode.Validating, AddressOf ValidationProvider1.RequireToBeFilled
                ValidationProvider1.SetError(txtDestinationZipCode, String.Empty)
                txtDestinationCity.Enabled = True
                txtDestinationCity.Tag = 1
                txtDestinationZipCode.Tag = 0

                ' City names for the selected country feed the city box's autocomplete list.
                Dim autocollectionCountries() As String = AddressService.GetCitiesNames(SelectedCountry.ID, True)
                Dim col As New AutoCompleteStringCollection
                col.AddRange(autocollectionCountries)
                txtDestinationCity.AutoCompleteCustomSource = col
            Else
                'The font will be regular
                llDestinationCity.Font = New Font(llDestinationCity.Font, FontStyle.Regular)
                lblDestinationZipCode.Font = New Font(lblDestinationZipCode.Font, FontStyle.Bold)
                ' Postal-code mode: the zip becomes required and is enabled, and any leftover
                ' required-field error on the city is cleared.
                RemoveHandler txtDestinationCity.Validating, AddressOf ValidationProvider1.RequireToBeFilled
                AddHandler txtDestinationZipCode.Validating, AddressOf ValidationProvider1.RequireToBeFilled
                ValidationProvider1.SetError(txtDestinationCity, String.Empty)
                txtDestinationZipCode.Enabled = True
                txtDestinationCity.Tag = 0
                txtDestinationZipCode.Tag = 1
            End If
            ' The group is "DOM" when the selected destination ID equals the ID of the country
            ' named in txtOriginCountry, and "EXP" otherwise. For example, if both resolve to the
            ' same country the products are filtered to DOM.
            Dim ProductGroup As String = If(cmbDestinationCountries.SelectedValue = _Countries.Find(Function(Record As CountryRecord) Record.Country_Name = txtOriginCountry.Text).ID, "DOM", "EXP")
            FilterProducts(ProductGroup)
            BindProducts()
            ' ItemCheck is detached while the service list is rebuilt and the COD and insurance
            ' fields are reset, then reattached at the end.
            RemoveHandler clbServices.ItemCheck, AddressOf clbServices_ItemCheck
            FilterServices(ProductGroup)
            BindServices()

            RemoveHandler txtCODAmount.Validating, AddressOf txtCODAmount_Validating
            ValidationProvider1.SetError(txtCODAmount, String.Empty)
            ' The amount is reset to "0" rather than left blank. The OK action and the quotation
            ' save convert this text to a number even when COD is not selected.
            txtCODAmount.Text = "0"
            txtCODAmount.Enabled = False
            cmbCODCurrency.Enabled = False
            RemoveHandler txtInsuranceAmount.Validating, AddressOf txtInsuranceAmount_Validating
            ValidationProvider1.SetError(txtInsuranceAmount, String.Empty)
            txtInsuranceAmount.Text = "0"
            txtInsuranceAmount.Enabled = False
            cmbInsuranceCurrency.Enabled = False
            AddHandler clbServices.ItemCheck, AddressOf clbServices_ItemCheck
        End If

    End Sub

    Private Sub txtDestinationZipCode_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDestinationZipCode.Validated
        ' The wait cursor covers the postal-code lookup and the selection dialog, and is reset at
        ' the end of the method.
        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        If cmbDestinationCountries.SelectedValue <> String.Empty Then
            Dim selectedCountry As CountryRecord = _Countries.Find(Function(Record As CountryRecord) Record.ID = cmbDestinationCountries.SelectedValue)
            If selectedCountry IsNot Nothing Then
                ' Lookup runs only for countries with a postal-code mask and only when a zip has
                ' been typed.
                If Not selectedCountry.PcMask.ToUpper = "NONE" Then
                    If txtDestinationZipCode.Text <> String.Empty Then
                        Dim PostCodes As List(Of PostCodeQuery) = Nothing
                        Dim CityName As String = txtDestinationCity.Text
                        Dim StateName As String = txtDestinationState.Text
                        ' CityName and StateName are passed as variables. The single-match case
                        ' copies them back, so it relies on ResolvePostCode filling them.
                        AddressService.ResolvePostCode(CStr(cmbDestinationCountries.SelectedValue), txtDestinationZipCode.Text, CityName, StateName, PostCodes)
                        If PostCodes IsNot Nothing Then
                            ' One match fills the city and state at once. More than one opens a
                            ' selection dialog. With zero matches, or a Nothing list, the typed
                            ' fields are left unchanged.
                            Select Case PostCodes.Count
                                Case 1
                                    'bind the textboxes directly
                                    txtDestinationCity.Text = CityName
                                    txtDestinationState.Text = StateName
                                Case Is > 1
                                    ' If the user cancels the dialog, the city and state stay as
                                    ' they were.
                                    Using dialog As New frmPostCodesSelection()
                                        dialog.PostCodes = PostCodes
                                        If dialog.ShowDialog(Me) = DialogResult.OK Then
                                            'set the selected values
                                            txtDestinationCity.Text = dialog.SelectedPostCode.CityName
                                            txtDestinationState.Text = dialog.SelectedPostCode.StateName
                                        End If
                                    End Using
                            End Select
                        End If
                    End If
                End If
            End If
        End If
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub llDestinationCity_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llDestinationCity.LinkClicked
        Dim CountryCode As String = String.Empty
        ' With no country selected, an empty country code is passed to the lookup dialog.
        If cmbDestinationCountries.SelectedIndex <> -1 Then
            CountryCode = cmbDestinationCountries.SelectedValue
        End If
        Using dialog As New frmAddressesLookup(CountryCode, txtDestinationCity.Text.Trim(), txtDestinationState.Text.Trim())
            If dialog.ShowDialog(Me) = DialogResult.OK Then
                Dim pc As PostCodeQuery = dialog.SelectedPostCode
                If pc IsNot Nothing Then
                    ' The country is set first because its change handler clears the city, zip and
                    ' state. Values written before that change would be wiped.
                    cmbDestinationCountries.SelectedValue = pc.CountryCode
                    txtDestinationCity.Text = pc.CityName
                    ' The zip is built from the trimmed prefix followed by PostCodeFrom.
                    txtDestinationZipCode.Text = pc.PostCodePrefix.Trim() + pc.PostCodeFrom.ToString.Trim()
                    txtDestinationState.Text = pc.StateName
                End If
            End If
        End Using
    End Sub


#Region "services"
    Private Function GetSelectedServices() As String
        Dim result As String = String.Empty
        ' Each checked index maps into _FilteredServices, and its Service code is appended with a
        ' trailing comma.
        For Each item In clbServices.CheckedIndices
            Dim selectedRecord As ServiceRecord = _FilteredServices(item)
            result = result + selectedRecord.Service + ","
        Next
        ' Removing the last comma gives a list such as "CODS,INSR" for two checked services. With
        ' none checked the result is empty.
        Return result.TrimEnd(",")
    End Function

#End Region
#Region "Ok button"

    Private Sub bbiOK_itemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbiOK.ItemClick
        ' Nothing is calculated unless every child control passes validation. This covers the
        ' required city or zip and any enabled COD or insurance amount.
        If Me.ValidateChildren() Then
            'Get all the parameters needed to calculate the rate
            Dim ProductGroup As String = If(cmbDestinationCountries.SelectedValue = _Countries.Find(Function(Record As CountryRecord) Record.Country_Name = txtOriginCountry.Text).ID, "DOM", "EXP")
            ' Weight mode makes one row per checked product from the single entered weight. For
            ' example, 5 entered with two products checked gives two rows, each with gross and
            ' chargeable weight 5, volumetric weight 0 and 1 piece.
            If rbWeight.Checked Then
                _RateResults = New List(Of RateResult)
                For Each item In clbProducts.CheckedIndices
                    Dim Record As ProductRecord = _FilteredProducts(item)
                    Dim RateResult As New RateResult
                    RateResult.Code = Record.Product_Code
                    RateResult.Description = Record.Product_Name
                    RateResult.GrossWeight = CType(nudWeight.Value, Double)
                    RateResult.VolumetricWeight = 0
                    RateResult.ChargeableWeight = CType(nudWeight.Value, Double)
                    RateResult.Pieces = 1
                    RateResult.WeightUnit = cmbWeightUnits.SelectedValue.ToString()
                    _RateResults.Add(RateResult)
                Next
            Else
                ' Pieces mode needs items entered through the items dialog. Without them the click
                ' does nothing.
                If _Items Is Nothing Then Exit Sub
                'get selected account
                Dim CurrentAccount As AccountRecord = AccountService.GetByNumberAccountRecord(cmbAccounts.Text)
                Dim CustomerAccountsWeightFactors As New List(Of CustomerAccountWeightFactor)
                ' One weight-factor request is built per checked product, tagged with the account,
                ' the entity and the product group.
                For Each item In clbProducts.CheckedIndices
                    Dim Record As ProductRecord = _FilteredProducts(item)
                    Dim CustomerAccountsWeightFactor As New BusinessEntities.CustomerAccountWeightFactor
                    CustomerAccountsWeightFactor.AccountNumber = CurrentAccount.Number
                    CustomerAccountsWeightFactor.AccountEntity = CurrentAccount.Entity
                    CustomerAccountsWeightFactor.ProductGroup = ProductGroup
                    CustomerAccountsWeightFactor.ProductType = Record.Product_Code
                    CustomerAccountsWeightFactors.Add(CustomerAccountsWeightFactor)
                Next
                'show the user control to get the dimensional factor
                Using GetCustomerAccountWeightFactorForm As New frmGetCustomerAccountWeightFactorCallDialog(Me, CustomerAccountsWeightFactors)
                    ' If the factor dialog succeeds, its factors are used. Otherwise every factor
                    ' is set from the local settings for the current group.
                    If GetCustomerAccountWeightFactorForm.Execute(True, True) Then
                        CustomerAccountsWeightFactors = GetCustomerAccountWeightFactorForm.CustomerAccountsWeightFactors
                    Else
                        'load factors from system settings
                        Dim LocalSettings As LocalSettingRecord = SettingsService.GetLocalSettings()
                        ' Only "EXP" and "DOM" are handled. Any other group value would leave the
                        ' factors unset.
                        Select Case ProductGroup
                            Case "EXP"
                                For x As Integer = 0 To CustomerAccountsWeightFactors.Count - 1
                                    CustomerAccountsWeightFactors(x).WeightFactor = LocalSettings.ExpDimensionalFactor
                                Next
                            Case "DOM"
                                For x As Integer = 0 To CustomerAccountsWeightFactors.Count - 1
                                    CustomerAccountsWeightFactors(x).WeightFactor = LocalSettings.DOMDimensionalFactor
                                Next
                        End Select
                    End If
                End Using
                'if we have the dimensional factor, get all the product types
                _RateResults = New List(Of RateResult)
                ' For each product, the volume-weight calculation runs over every item with that
                ' product's factor before the totals are taken. The row then carries totals for
                ' its own factor.
                For Each AccountWeightFactor As CustomerAccountWeightFactor In CustomerAccountsWeightFactors
                    'calculate the volumetric weight for each item
                    For x As Integer = 0 To _Items.Count - 1
                        WaybillService.CalculateVolumeWeight(_Items(x), cmbWeightUnits.Text, AccountWeightFactor.WeightFactor)
                    Next
                    Dim ItemsTotalRecord As ItemsTotalsRecord = WaybillService.CalculateItemsTotals(_Items)

                    ' The product is found again by code, because the factor list no longer holds
                    ' checked-list indices.
                    Dim Record As ProductRecord = _FilteredProducts.Find(Function(o) o.Product_Code = AccountWeightFactor.ProductType)
                    Dim RateResult As New RateResult
                    RateResult.Code = Record.Product_Code
                    RateResult.Description = Record.Product_Name
                    RateResult.GrossWeight = ItemsTotalRecord.TotalGrossWeight
                    RateResult.VolumetricWeight = ItemsTotalRecord.TotalVolumetricWeight
                    RateResult.ChargeableWeight = ItemsTotalRecord.TotalChargeableWeight
                    RateResult.Pieces = ItemsTotalRecord.TotalPieces
                    RateResult.WeightUnit = cmbWeightUnits.SelectedValue.ToString()
                    ' The item dimensions are stored as XML on the row, and later copied into the
                    ' quotation details and the shipment.
                    RateResult.DimensionsXml = WaybillService.ConvertItemsToDimensionsXml(_Items, cmbWeightUnits.Text)
                    _RateResults.Add(RateResult)
                Next


            End If
            Dim SelectedServices As String = GetSelectedServices()
            Dim RateCalculate As List(Of RateCalculateRecord) = New List(Of RateCalculateRecord)
            ' Each result row becomes one rate request. The origin comes from the address book,
            ' the origin and registration entity is the station ID, the weight is the row's
            ' chargeable weight, and the charge code is fixed at "PPC". The COD and insurance text
            ' is converted to Double here, which is why those fields are reset to "0".
            RateCalculate.AddRange(_RateResults.ConvertAll(Function(Record As RateResult) New RateCalculateRecord() With _
                         {.AccountNumber = _Accounts(cmbAccounts.SelectedIndex).Number, .Amount = 0,
                                .ChargeCode = "PPC", .Currency = String.Empty, .DestCity = txtDestinationCity.Text.Trim(), .DestCountryCode = cmbDestinationCountries.SelectedValue.ToString(), .DestEntity = String.Empty, .DestState = txtDestinationState.Text.Trim(), .DestZipCode = txtDestinationZipCode.Text.Trim(),
                                 .OriginCity = _AddressBook.City, .OriginCountry = _AddressBook.Country_Code, .OriginEntity = _Settings.Station_ID, .OriginState = _AddressBook.State, .OriginZipCode = _AddressBook.Post_Code,
                                 .PickupDate = DateTime.Now, .ProductGroup = ProductGroup, .ProductType = Record.Code, .UsedAccountRate = String.Empty, .Weight = Record.ChargeableWeight, .WeightUnit = CType(cmbWeightUnits.SelectedValue, String),
                                 .RegistrationEntity = _Settings.Station_ID, .Services = SelectedServices, .CODAmount = CType(txtCODAmount.Text.Trim(), Double), .CODCurrency = cmbCODCurrency.SelectedValue.ToString(),
                                  .InsuranceAmount = CType(txtInsuranceAmount.Text.Trim(), Double), .InsuranceCurrency = cmbInsuranceCurrency.SelectedValue.ToString()}))
            'instantiate the rate process
            Using dlg As New frmCalculateMultipleRatesProgress(Me, RateCalculate)
                ' Amounts are copied back only if the progress dialog reports success. Otherwise
                ' the grid and buttons are left as they were.
                If dlg.Execute(True) Then
                    'update
                    For x As Integer = 0 To RateCalculate.Count - 1
                        Dim RateCalculateRecord As RateCalculateRecord = RateCalculate(x)
                        ' Rows are matched by product code, and the first row with that code
                        ' receives the amount. On this single-line If, the colon-joined currency
                        ' assignment runs only when a row was found.
                        Dim RateResult As RateResult = _RateResults.Find(Function(Record As RateResult) Record.Code = RateCalculateRecord.ProductType)
                        If RateResult IsNot Nothing Then RateResult.Amount = RateCalculateRecord.Amount : RateResult.Currency = RateCalculateRecord.Currency
                    Next
                    'rebind the grid
                    BindRateResults()
                    ' A new calculation enables both save buttons again and clears the link to any
                    ' previously saved quotation.
                    bbiSaveAsQuotation.Enabled = True
                    biiSaveAsQuotationPrint.Enabled = True
                    lnkSavedQuotation.Caption = String.Empty
                    lnkSavedQuotation.Enabled = False
                End If
            End Using
        End If
    End Sub
#End Region

    Private Sub bbiCancel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCancel.ItemClick
        Me.Close()
    End Sub
#Region "Quotation Functionality"

    Private Sub AddQuotation(ByVal [Print] As Boolean)
        Using dialog As New frmQuotationsAdd()
            ' The quotation is built from the current form state and _RateResults just before the
            ' add dialog opens.
            dialog.FullQuotationRecord = SaveQuotation()
            dialog.GenerateQuotationReport = [Print]
            If dialog.ShowDialog(Me) = DialogResult.OK Then
                ' After a successful save, the reference appears on the link and both save buttons
                ' are disabled until the next calculation. This keeps the same results from being
                ' saved twice.
                lnkSavedQuotation.Caption = dialog.Reference
                lnkSavedQuotation.Enabled = True
                'disable
                bbiSaveAsQuotation.Enabled = False
                biiSaveAsQuotationPrint.Enabled = False
            End If
        End Using
    End Sub

    Private Sub bbiSaveAsQuotation_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSaveAsQuotation.ItemClick
        AddQuotation(False)
    End Sub

    Private Sub biiSaveAsQuotationPrint_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles biiSaveAsQuotationPrint.ItemClick
        AddQuotation(True)
    End Sub

    Private Sub lnkSavedQuotation_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles lnkSavedQuotation.ItemClick
        Using dlg As New frmQuotationsView()
            ' The caption written by AddQuotation is the reference the view dialog opens.
            dlg.QuotationHeaderReference = lnkSavedQuotation.Caption
            dlg.ShowDialog(Me)
        End Using
    End Sub

    Private Function SaveQuotation() As FullQuotationRecord
        ' Same DOM/EXP rule as the OK action, worked out again from the current destination and
        ' origin.
        Dim CurrentProdutGroup As String = If(cmbDestinationCountries.SelectedValue = _Countries.Find(Function(Record As CountryRecord) Record.Country_Name = txtOriginCountry.Text).ID, "DOM", "EXP")

        'set origin country
        Dim SelectedOriginCountry As CountryRecord = _Countries.Find(Function(o As CountryRecord) o.Country_Name = txtOriginCountry.Text.Trim())
        Dim quotationheader As New QuoteHeaderRecord
        With quotationheader
            .AccountNumber = cmbAccounts.Text
            .DestinationCity = txtDestinationCity.Text.Trim()
            .DestinationCountry = cmbDestinationCountries.SelectedValue.ToString()
            ' Post codes are stored trimmed and upper-cased, while city and state are only
            ' trimmed.
            .DestinationPostCode = txtDestinationZipCode.Text.Trim().ToUpper()
            .DestinationState = txtDestinationState.Text.Trim()
            .EntryDateTime = Date.Now
            .OriginCity = txtOriginCity.Text.Trim()
            .OriginCountry = SelectedOriginCountry.ID
            .OriginPostCode = txtOriginZipCode.Text.Trim().ToUpper()
            .OriginState = txtOriginState.Text.Trim()
            .ProductGroup = CurrentProdutGroup
            .Services = GetSelectedServices()
            ' Amounts are converted to Single here, whereas the rate requests use Double.
            .CODAmount = Convert.ToSingle(txtCODAmount.Text.Trim())
            .CODCurrency = cmbCODCurrency.SelectedValue.ToString()
            .InsuranceAmount = Convert.ToSingle(txtInsuranceAmount.Text.Trim())
            .InsuranceCurrency = cmbInsuranceCurrency.SelectedValue.ToString()
        End With
        'instantiate the details
        Dim QuotationDetails As List(Of QuoteDetailRecord) = New List(Of QuoteDetailRecord)
        ' Each result row becomes one detail, with the amount and currency returned by the last
        ' calculation.
        For Each Record As RateResult In _RateResults
            Dim QuotationDetail As New QuoteDetailRecord
            QuotationDetail.ChargeableWeightValue = Record.ChargeableWeight
            QuotationDetail.GrossWeightValue = Record.GrossWeight
            QuotationDetail.Pieces = Record.Pieces
            QuotationDetail.ProductType = Record.Code
            QuotationDetail.RateCurrencyCode = Record.Currency
            QuotationDetail.RateValue = Record.Amount
            QuotationDetail.WeightUnit = Record.WeightUnit
            QuotationDetail.Dimensions = Record.DimensionsXml
            QuotationDetail.VolumetricWeightValue = Record.VolumetricWeight
            QuotationDetails.Add(QuotationDetail)
        Next
        Return New FullQuotationRecord(quotationheader, QuotationDetails)
    End Function

#End Region

    Private Sub rbWeight_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbWeight.CheckedChanged
        ' The two radio buttons set each other here: weight mode enables the weight and unit
        ' inputs and disables the items button, and pieces mode does the reverse.
        If rbWeight.Checked Then
            nudWeight.Enabled = True
            cmbWeightUnits.Enabled = True
            btnItems.Enabled = False
            rbPieces.Checked = False
        Else
            nudWeight.Enabled = False
            cmbWeightUnits.Enabled = False
            btnItems.Enabled = True
            rbWeight.Checked = False
        End If
    End Sub

    Private Sub rbPieces_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPieces.CheckedChanged
        If rbPieces.Checked Then
            nudWeight.Enabled = False
            cmbWeightUnits.Enabled = False
            btnItems.Enabled = True
            rbWeight.Checked = False
        Else
            nudWeight.Enabled = True
            cmbWeightUnits.Enabled = True
            btnItems.Enabled = False
            ' Unchecking pieces turns weight mode back on.
            rbWeight.Checked = True
        End If
    End Sub

    Private Sub btnItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItems.Click
        ' Children are validated before the items dialog opens, so an invalid field blocks it.
        If Me.ValidateChildren() Then
            Using frmItems As New frmPiecesForRateCalculator()
                ' The current items are handed in so earlier entries can be edited, and the chosen
                ' unit comes back into the unit combo.
                frmItems.Items = _Items
                frmItems.SelectedWeightUnit = cmbWeightUnits.Text
                If frmItems.ShowDialog(Me) = DialogResult.OK Then
                    _Items = frmItems.Items
                    cmbWeightUnits.SelectedValue = frmItems.SelectedWeightUnit
                End If
            End Using
        End If
    End Sub

    Private Sub chkbSelectAllProductTypes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkbSelectAllProductTypes.CheckedChanged
        For x As Integer = 0 To clbProducts.Items.Count - 1
            ' Setting each check raises ItemCheck on the list.
            clbProducts.SetItemChecked(x, chkbSelectAllProductTypes.Checked)
        Next
    End Sub

    Private Sub chkbSelectAllServices_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkbSelectAllServices.CheckedChanged
        For x As Integer = 0 To clbServices.Items.Count - 1
            ' With ItemCheck attached, selecting all services also enables the COD and insurance
            ' fields when CODS or INSR is present.
            clbServices.SetItemChecked(x, chkbSelectAllServices.Checked)
        Next
    End Sub

    Private Sub grdvRates_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles grdvRates.DoubleClick
        ' The permission is checked only when a user is logged in. With no user the shipment form
        ' opens without the check.
        If MainModule.LoggedInUser IsNot Nothing Then
            ' The handler stops if the user's permission record for adding a new shipment is not
            ' checked.
            If MainModule.LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = Convert.ToInt32([Lib].Enums.PermissionEnum.Able_to_add_new_shipment)).Checked = False Then
                Exit Sub
            End If
        End If
        ' The first selected row is resolved to its RateResult through the grid's data source.
        Dim Indices() As Integer = grdvRates.GetSelectedRows()
        If Indices.Length = 0 Then Exit Sub
        'get the rate record
        Dim SelectedRateResult As RateResult = TryCast(grdvRates.GetRow(Indices(0)), RateResult)
        If SelectedRateResult Is Nothing Then Exit Sub
        'set the product group
        Dim CurrentProductGroup As String = If(cmbDestinationCountries.SelectedValue = _Countries.Find(Function(Record As CountryRecord) Record.Country_Name = txtOriginCountry.Text).ID, "DOM", "EXP")
        ' The shipper contact is the first contact marked as the department default.
        Dim Contact As DepartmentContactRecord = _Contacts.Find(Function(o As DepartmentContactRecord) o.Dept_Default)
        Dim Settings As SystemSettingRecord = SettingsService.GetSettings
        Dim Waybill As New WaybillRecord()
        With Waybill
            'address book
            .Shpr_Acct_No = _AddressBook.Shpr_Acct_No
            .Shpr_Company = _AddressBook.Company_Name
            .Shpr_Addr1 = _AddressBook.Address_Line_1
            .Shpr_Addr2 = _AddressBook.Address_Line_2
            .Shpr_Addr3 = _AddressBook.Address_Line_3
            .Shpr_City = _AddressBook.City
            .Shpr_Zip = _AddressBook.Post_Code
            .Shpr_State = _AddressBook.State
            .Shpr_Country = _AddressBook.Country_Code
            .Shpr_Phone1 = _AddressBook.Tel_No
            .Shpr_Fax = _AddressBook.Fax_No
            .Shpr_ID = _AddressBook.ID
            'contact
            .Shpr_Name = Contact.Dept_ContactName
            .Shpr_Email = Contact.Dept_ContactEmail
            .Shpr_Phone2 = Contact.Dept_ContactMobile
            .Shpr_Dept = Contact.Dept_Name
            .Shpr_ContactID = Contact.ID
            .Shpt_Status = [Lib].Enums.WaybillStatus.New
            .Last_Modified = DateTime.Now
            .Ts = DateTime.Now
            ' Without a logged-in user the sender login is recorded as "Admin".
            .Sentby_Login = If(LoggedInUser IsNot Nothing, LoggedInUser.User.User_Login, "Admin")
            .Weight_Unit = SelectedRateResult.WeightUnit
            .Volume_Unit = Settings.Default_VolUnit
            .Ship_Date = DateTime.Now
            .Payment_method = "P"
            .Description_Of_Goods = Settings.Default_Commodity_Description
            ' The charge, customs, tax and discount amounts start at 0. The COD amount and
            ' currency are taken from the form.
            .Charges_Wgt = 0
            .Charges_APX = 0
            .Charges_Other = 0
            .Customs_Value = 0
            .Tax = 0
            .Discount = 0
            .COD_Value = CDbl(txtCODAmount.Text.Trim)
            .COD_Currency = cmbCODCurrency.SelectedValue.ToString
            .Customs_Value = 0
            .Customs_Currency = Settings.Default_Currency
            ' Weights, pieces and dimensions come from the double-clicked rate row, so the
            ' shipment matches that product's quoted figures.
            .Shpt_Weight = SelectedRateResult.GrossWeight
            .No_of_Pieces = SelectedRateResult.Pieces
            .Chargeable_Weight = SelectedRateResult.ChargeableWeight
            .Shpt_Volume = SelectedRateResult.VolumetricWeight
            .Rcpt_ID = 0
            .No_of_Pieces = SelectedRateResult.Pieces
            'recipients
            .Rcpt_Acct_No = String.Empty
            ' Recipient fields are filled from the destination controls, and the recipient account
            ' and ID are left empty or 0.
            .Rcpt_Country = cmbDestinationCountries.SelectedValue
            .Rcpt_City = txtDestinationCity.Text.Trim()
            .Rcpt_State = txtDestinationState.Text.Trim()
            .Rcpt_Zip = txtDestinationZipCode.Text.Trim()
            .Product_Group = CurrentProductGroup
            .Product = SelectedRateResult.Code
            .Services = GetSelectedServices()
            .Dimensions = SelectedRateResult.DimensionsXml
        End With
        'show the shipment entry form
        Using frmShipment As New ShipmentEntryForm()
            ' The prepared waybill opens in the shipment entry form, with this form passed as the
            ' owner.
            frmShipment.ShowEdit(Waybill, Me)
        End Using
    End Sub

   End Class
