' Runs a first-run registration wizard. It loads the system settings, the language and country
' lists, the default shipper address with its department contacts, and the default pickup record,
' and binds each to its own binding source. The constructor loads and binds everything, presets
' the forms for a first registration, and sets the proxy radio buttons from the stored settings.
' Moving forward copies company-page values into empty pickup, contact and currency fields, and
' reaching the last page builds a summary grid. Finish writes the combo selections into the record
' and passes each binding source's current record, plus the PIN, to a registration call dialog; if
' that call fails, the wizard stays open.
Imports System.Drawing.Printing
Imports System.Globalization
Imports System.IO
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClicktoShip.DBs.Services.DBSettingsService
Imports Elsazo.ClientApps.ClickToShip.Lib.Framework
Imports Elsazo.ClientApps.ClicktoShip.DBs
Imports Elsazo.ClientApps.ClickToShip.Lib.Entities

Friend Class RegistrationForm
    ''' <summary>
    ''' Set by the constructor: False when the loaded settings have no customer account number (a
    ''' first registration), True when they already carry one.
    ''' </summary>
    Private _ReinitializeInstallation As Boolean = True

    ''' <summary>
    ''' Loaded by LoadSettings and bound by BindSettings. The constructor reads its account and
    ''' proxy fields directly, so it must be loaded before those checks run.
    ''' </summary>
    Private _Settings As SystemSettingRecord = Nothing

    Private _Countries As List(Of CountryRecord) = Nothing
    ''' <summary>
    ''' Both records are bound as single objects, so each binding source's Current is the record the
    ''' page-change and finish handlers edit and pass on.
    ''' </summary>
    Private _DefaultPickupRecord As PickupRecord = Nothing
    Private _DefaultAddressBookRecord As [Lib].DataEntities.AddressBookRecord = Nothing
    ''' <summary>
    ''' Created empty rather than left Nothing because it is passed to the address book service for
    ''' both the found and the new shipper, and then bound as a list.
    ''' </summary>
    Private _DefaultContacts As List(Of DepartmentContactRecord) = New List(Of DepartmentContactRecord)

    Private _Languages As List(Of LanguageRecord) = Nothing
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Detached while loading because binding the language list and setting SelectedValue would
        ' raise SelectedIndexChanged. That would change the application language and re-localize
        ' the form before its other lists exist. It is attached again at the end of the
        ' constructor.
        RemoveHandler Me.cmbLanguages.SelectedIndexChanged, AddressOf Me.cmbLanguages_SelectedIndexChanged

        ' When an Indexes.sql file sits in the database location folder, the index-building
        ' progress form runs before any list is read from the database. The Using block disposes
        ' that form afterwards.
        Dim filePath As String = Elsazo.ClientApps.ClicktoShip.DBs.Services.DBSettingsService.GetDBConnectionInformation().Location & "\Indexes.sql"
        If (System.IO.File.Exists(filePath)) Then
            Using clsFrm As New frmBuildIndexesProgress(Me)
                clsFrm.Execute(True)
            End Using

        End If


        lblRegistrationNote.Text = ResourcesHelper.RegistrationWizardWelcomeNoteMessage

        ' Each Load must run before its Bind, and settings must load before the account and proxy
        ' checks below. The language selection is set after binding so that the code it names is
        ' present in the list.
        LoadLanguages()
        BindLanguages()
        cmbLanguages.SelectedValue = MainModule.SelectedLanguage.Code
        LoadSettings()
        BindSettings()
        LoadCountries()
        BindCountries()
        LoadDefaultAddressbook()
        BindDefaultAddressbook()
        LoadDefaultPickup()
        BindDefaultPickup()

        CommodityListRecordBindingSource.DataSource = LookupListsService.GetAllCommodityListRecords()
        PaymentMethodRecordBindingSource.DataSource = LookupListsService.GetAllPaymentMethodRecords()
        cmbWaybillPrinter.DataSource = ReportsService.GetPrinterList()
        cmbManifestPrinter.DataSource = ReportsService.GetPrinterList()

        cmbExpWBForms.DataSource = ReportsService.GetReportsList(ReportsService.ReportCategory.WaybillForm)
        cmbManifestForm.DataSource = ReportsService.GetReportsList(ReportsService.ReportCategory.EODManifest)

        CurrencyRecordBindingSource.DataSource = LookupListsService.GetAllCurrencyRecords("ID")
        ' The user binding source holds the record for the "Admin" login; its Current is what
        ' Finish hands to the registration dialog.
        UserRecordBindingSource.DataSource = UserService.GetByUserLoginUserRecord("Admin")
        cmbPkupArea.DataSource = PickupService.GetAllPickupLocationRecords()


        ' A Nothing account number means a first registration, so defaults are preset. This branch
        ' assumes both report lists have at least one entry, since Items(0) throws on an empty
        ' list.
        If _Settings.Customer_AcctNo Is Nothing Then
            _ReinitializeInstallation = False

            ' The first unit is shown; the finish writes it into Default_Unit through the
            ' SelectedItem binding.
            cmbRegWgtUnit.SelectedIndex = 0
            ' Items(0) is late-bound, so id is resolved at run time and CStr turns it into the
            ' string the record stores.
            CType(SystemSettingRecordBindingSource.Current, SystemSettingRecord).Waybill_Form = CStr(cmbExpWBForms.Items(0).id)
            CType(SystemSettingRecordBindingSource.Current, SystemSettingRecord).Manifest_Form = CStr(cmbManifestForm.Items(0).id)
        Else
            _ReinitializeInstallation = True

        End If

        ' clear the selection.
        cmbDefaultContent.SelectedIndex = -1

        ' Use_DefaultProxy wins even when a server name is also stored. Otherwise an empty or
        ' Nothing name selects "no proxy". Only a non-empty name with the flag off selects the
        ' specific server, e.g. False with "proxy:8080" checks rdSpecificProxy and shows
        ' "proxy:8080".
        If _Settings.Use_DefaultProxy = True Then
            rdDefaultProxy.Checked = True
        ElseIf String.IsNullOrEmpty(_Settings.Proxy_ServerName) Then
            rdDontUseProxy.Checked = True
        Else
            rdSpecificProxy.Checked = True
            txtProxyServer.Text = _Settings.Proxy_ServerName
        End If

        ' Set explicitly because the CheckedChanged handler only fires when rdSpecificProxy
        ' changes; if it stays unchecked, the handler never runs to disable the box.
        txtProxyServer.Enabled = rdSpecificProxy.Checked

        ValidationProvider1.AddHandlers()

        ' Re-attached only after the initial selection is in place, so from here on only user
        ' choices change the language.
        AddHandler Me.cmbLanguages.SelectedIndexChanged, AddressOf Me.cmbLanguages_SelectedIndexChanged

    End Sub

    Private Sub LoadLanguages()
        _Languages = LookupListsService.GetAllLanguages()
    End Sub

    ''' <summary>
    ''' Description is what the combo shows; Code is its SelectedValue, which the constructor
    ''' matches against the current language and which is passed to ChangeSelectedLanguage.
    ''' </summary>
    Private Sub BindLanguages()
        cmbLanguages.DataSource = _Languages
        cmbLanguages.DisplayMember = "Description"
        cmbLanguages.ValueMember = "Code"
    End Sub

    ''' <summary>
    ''' After loading, Waybill_Printer is replaced with the name a new PrinterSettings starts with,
    ''' the system default printer. Each time the wizard opens, that default overrides any stored
    ''' waybill printer.
    ''' </summary>
    Private Sub LoadSettings()
        _Settings = SettingsService.GetSettings()
        Dim printerSettings As New PrinterSettings
        _Settings.Waybill_Printer = printerSettings.PrinterName
    End Sub

    Private Sub BindSettings()
        SystemSettingRecordBindingSource.DataSource = _Settings
    End Sub

    ''' <summary>
    ''' The country list feeds cmbshpiCountry, whose SelectedValue drives the city autocomplete, the
    ''' pickup country and the default currency.
    ''' </summary>
    Private Sub LoadCountries()
        _Countries = LookupListsService.GetAllCountryRecords(Nothing)
    End Sub

    Private Sub BindCountries()
        CountryRecordBindingSource.DataSource = _Countries
    End Sub

    ''' <summary>
    ''' The page-change handler later fills this record's empty fields from the company page.
    ''' </summary>
    Private Sub LoadDefaultPickup()
        _DefaultPickupRecord = PickupService.GetDefaultOrNewPickupRecord()
    End Sub

    Private Sub BindDefaultPickup()
        PickupRecordBindingSource.DataSource = _DefaultPickupRecord
    End Sub

    ''' <summary>
    ''' Uses the stored default shipper when there is one, else a new record. Only the new record
    ''' gets a Country_Code preset from the culture, so an existing shipper keeps its own country.
    ''' </summary>
    Private Sub LoadDefaultAddressbook()
        _DefaultAddressBookRecord = AddressBookService.GetDefaultShipper(_DefaultContacts, Nothing)
        If _DefaultAddressBookRecord Is Nothing Then
            _DefaultAddressBookRecord = AddressBookService.NewAddressBookRecord(_DefaultContacts, Nothing)
            ' The country combo matches this against CountryRecord.ID, so it preselects only when
            ' an ID equals the two-letter region code, such as "DE".
            ' The region of the current culture's specific form ("en" gives US), as RegionInfo.CurrentRegion
            ' gives it on .NET Framework; Mono's CurrentRegion refuses the neutral culture set at start.
            _DefaultAddressBookRecord.Country_Code = New RegionInfo(CultureInfo.CreateSpecificCulture(CultureInfo.CurrentCulture.Name).Name).TwoLetterISORegionName
        End If
    End Sub

    ''' <summary>
    ''' The contact binding source exposes the contact at its position as Current, which the contact
    ''' page and Finish use; with an empty list, Current is Nothing.
    ''' </summary>
    Private Sub BindDefaultAddressbook()
        AddressBookRecordBindingSource.DataSource = _DefaultAddressBookRecord
        DepartmentContactRecordBindingSource.DataSource = _DefaultContacts
    End Sub

    ''' <summary>
    ''' Any close without an OK result, such as the title-bar button, asks for confirmation;
    ''' answering No cancels the close and keeps the wizard open.
    ''' </summary>
    Private Sub frmRegistration_FormClosing(ByVal eventSender As Object, ByVal eventArgs As FormClosingEventArgs) Handles Me.FormClosing
        If DialogResult <> System.Windows.Forms.DialogResult.OK Then
            Dim userResonse As DialogResult = MessageBox.Show(ResourcesHelper.RegistrationWizardExitMessage, System.Windows.Forms.Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If userResonse = System.Windows.Forms.DialogResult.No Then
                eventArgs.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' On failure, e.Cancel keeps the wizard open on the final page. The language picked in the
    ''' combo is applied again before returning.
    ''' </summary>
    Private Sub WizardControl1_FinishClick(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles wcRegistration.FinishClick
        ' ComboBox has no SelectedItemChanged event and Mono's Binding never writes SelectedItem
        ' back, so the weight unit and both printers shown are written into the record here. A
        ' combo showing none keeps the record's value; WriteValue would refuse Nothing.
        For Each oCombo As ComboBox In {cmbRegWgtUnit, cmbWaybillPrinter, cmbManifestPrinter}
            If oCombo.SelectedItem IsNot Nothing Then oCombo.DataBindings("SelectedItem").WriteValue()
        Next
        ' Passes the current object of each binding source (the records loaded in the constructor
        ' and edited through the pages), the PIN text, and an empty final argument.
        Using clsFrm As New frmRegistrationApplicationCallDialog(Me,
                                        CType(SystemSettingRecordBindingSource.Current, SystemSettingRecord),
                                        CType(AddressBookRecordBindingSource.Current, AddressBookRecord),
                                        CType(DepartmentContactRecordBindingSource.Current, DepartmentContactRecord),
                                        CType(PickupRecordBindingSource.Current, PickupRecord),
                                        CType(UserRecordBindingSource.Current, UserRecord),
                                        txtPINCode.Text,
                                        ""
                                        )

            If Not clsFrm.Execute(True, False) Then
                Helpers.ChangeSelectedLanguage(cmbLanguages.SelectedValue.ToString)
                e.Cancel = True
            End If

        End Using
    End Sub

    ''' <summary>
    ''' Only forward moves act, keyed on the page about to be shown, so going back never overwrites
    ''' anything. Each fill touches only empty fields. For example, an empty Pickup_City with
    ''' "Berlin" typed on the company page becomes "Berlin", while a city already entered for pickup
    ''' stays.
    ''' </summary>
    Private Sub WizardControl1_SelectedPageChanging(sender As Object, e As DevExpress.XtraWizard.WizardPageChangingEventArgs) Handles wcRegistration.SelectedPageChanging

        If e.Direction = DevExpress.XtraWizard.Direction.Forward Then

            Select Case e.Page.Name
                Case wzpPickup.Name
                    Dim oPickup As PickupRecord = CType(PickupRecordBindingSource.Current, PickupRecord)
                    If String.IsNullOrEmpty(oPickup.Pickup_Company) Then
                        oPickup.Pickup_Company = Me.txtUniShprCompName.Text
                    End If
                    If String.IsNullOrEmpty(oPickup.Pickup_Contact) Then
                        oPickup.Pickup_Contact = Me.txtUniContactName.Text
                    End If
                    If String.IsNullOrEmpty(oPickup.Pickup_Address1) Then
                        oPickup.Pickup_Address1 = Me.txtUniShprAddress1.Text
                    End If
                    If String.IsNullOrEmpty(oPickup.Pickup_City) Then
                        oPickup.Pickup_City = Me.txtShprCity.Text
                    End If
                    If String.IsNullOrEmpty(oPickup.Pickup_Zip) Then
                        oPickup.Pickup_Zip = Me.txtShprZip.Text
                    End If
                    If String.IsNullOrEmpty(oPickup.Pickup_State) Then
                        oPickup.Pickup_State = Me.txtShprState.Text
                    End If
                    If String.IsNullOrEmpty(oPickup.Pickup_Phone) Then
                        oPickup.Pickup_Phone = Me.txtShprTelNo.Text
                    End If
                    If String.IsNullOrEmpty(oPickup.Pickup_Country) Then
                        oPickup.Pickup_Country = CStr(Me.cmbshpiCountry.SelectedValue)
                    End If
                    If String.IsNullOrEmpty(oPickup.Pickup_Mobile) Then
                        oPickup.Pickup_Mobile = Me.txtContactMobile.Text
                    End If

                    ' The fields were set on the object in code, so ResetCurrentItem tells the
                    ' bound controls to reread the current item and show the copied values.
                    PickupRecordBindingSource.ResetCurrentItem()

                Case wzpContact.Name
                    Dim oAddress As AddressBookRecord = CType(AddressBookRecordBindingSource.Current, AddressBookRecord)
                    ' The address record gets the account number and the department contact gets
                    ' the company telephone, each only when still empty.
                    If String.IsNullOrEmpty(oAddress.Shpr_Acct_No) Then
                        oAddress.Shpr_Acct_No = Me.txtShprAccountNo.Text
                    End If
                    Dim oDepartmentContact As DepartmentContactRecord = CType(DepartmentContactRecordBindingSource.Current, DepartmentContactRecord)
                    If String.IsNullOrEmpty(oDepartmentContact.Dept_ContactPhone) Then
                        oDepartmentContact.Dept_ContactPhone = Me.txtShprTelNo.Text
                    End If
                    DepartmentContactRecordBindingSource.ResetCurrentItem()

                Case wzpShipment.Name
                    Dim oSettings As SystemSettingRecord = CType(SystemSettingRecordBindingSource.Current, SystemSettingRecord)
                    If String.IsNullOrEmpty(oSettings.Default_Currency) Then
                        ' The default currency comes from the selected country's record. For
                        ' example, a country whose Currency_Code is "EUR" gives "EUR" unless a
                        ' currency was already chosen. The lookup result is used directly, so a
                        ' country record must exist for the selected code.
                        oSettings.Default_Currency = LookupListsService.GetByCountryCodeCountryRecord(CStr(Me.cmbshpiCountry.SelectedValue)).Currency_Code
                    End If
                    SystemSettingRecordBindingSource.ResetCurrentItem()

                Case wzpFinal.Name
                    Dim oSetting As SystemSettingRecord = CType(SystemSettingRecordBindingSource.Current, SystemSettingRecord)

                    ' Row labels come from this form's resource file under the current UI culture,
                    ' while values are read from the controls' texts as the user sees them.
                    Dim oResourceManager As New System.ComponentModel.ComponentResourceManager(GetType(RegistrationForm))
                    Dim oSummaries As New List(Of SettingSummary)
                    oSummaries.Add(New SettingSummary(oResourceManager.GetString("QuadetroAccountNumber"), Me.txtShprAccountNo.Text))
                    oSummaries.Add(New SettingSummary(oResourceManager.GetString("CompanyName"), Me.txtUniShprCompName.Text))
                    oSummaries.Add(New SettingSummary(oResourceManager.GetString("RegistrationCountry"), Me.cmbshpiCountry.Text))
                    oSummaries.Add(New SettingSummary(oResourceManager.GetString("City"), Me.txtShprCity.Text))
                    oSummaries.Add(New SettingSummary(oResourceManager.GetString("Address"), Me.txtUniShprAddress1.Text))
                    oSummaries.Add(New SettingSummary(oResourceManager.GetString("ZipCode"), Me.txtShprZip.Text))
                    oSummaries.Add(New SettingSummary(oResourceManager.GetString("CompanyTelephone"), Me.txtShprTelNo.Text))

                    oSummaries.Add(New SettingSummary(oResourceManager.GetString("ContactDepartment"), Me.txtContactDept.Text))
                    oSummaries.Add(New SettingSummary(oResourceManager.GetString("ContactName"), Me.txtUniContactName.Text))

                    oSummaries.Add(New SettingSummary(oResourceManager.GetString("PickupContact"), Me.txtUniPkupContactName.Text))
                    oSummaries.Add(New SettingSummary(oResourceManager.GetString("PickupAddress"), Me.txtUniPkupAddLine1.Text))
                    oSummaries.Add(New SettingSummary(oResourceManager.GetString("PickupLocationWithinCompany"), Me.cmbPkupArea.Text))
                    oSummaries.Add(New SettingSummary(oResourceManager.GetString("PickupPreferredTime"), Me.dtpPkupTime.Value.ToShortTimeString))
                    oSummaries.Add(New SettingSummary(oResourceManager.GetString("CompanyClosureTime"), Me.dtpPkupCloseTime.Value.ToShortTimeString))

                    ' Writing the proxy choice into the record here means it already matches the
                    ' radio buttons when Finish passes it on.
                    SetProxy(oSetting)

                    ' The first Case whose radio button is checked adds the proxy row; with none
                    ' checked, no proxy row is added.
                    Select Case True
                        Case rdDontUseProxy.Checked
                            oSummaries.Add(New SettingSummary(oResourceManager.GetString("InternetProxySettings"), oResourceManager.GetString("InternetProxySettingsOption1")))
                        Case rdDefaultProxy.Checked
                            oSummaries.Add(New SettingSummary(oResourceManager.GetString("InternetProxySettings"), oResourceManager.GetString("InternetProxySettingsOption2")))
                        Case rdSpecificProxy.Checked
                            ' The third option's resource string is a format with {0}, which is
                            ' filled with the server name typed by the user.
                            oSummaries.Add(New SettingSummary(oResourceManager.GetString("InternetProxySettings"), String.Format(oResourceManager.GetString("InternetProxySettingsOption3"), txtProxyServer.Text)))
                    End Select

                    ' A new list is built on every forward visit to the last page;
                    ' RefreshDataSource makes the grid reload its rows.
                    GridControl1.DataSource = oSummaries
                    GridControl1.RefreshDataSource()
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Maps the proxy radio choice onto two record fields; with no radio checked, the record is
    ''' left as it is. Clearing the name in the first two cases keeps the constructor's reading
    ''' consistent: a saved record with the flag off and an empty name reopens with "no proxy"
    ''' selected.
    ''' </summary>
    Private Sub SetProxy(SettingsRecord As SystemSettingRecord)
        Select Case True
            Case rdDontUseProxy.Checked
                SettingsRecord.Use_DefaultProxy = False
                SettingsRecord.Proxy_ServerName = String.Empty
            Case rdDefaultProxy.Checked
                SettingsRecord.Use_DefaultProxy = True
                SettingsRecord.Proxy_ServerName = String.Empty
            Case rdSpecificProxy.Checked
                SettingsRecord.Use_DefaultProxy = False
                SettingsRecord.Proxy_ServerName = txtProxyServer.Text
        End Select
    End Sub

    ''' <summary>
    ''' The radio choice is written into the bound record before testing, so the connectivity dialog
    ''' uses the proxy shown on the page. That change stays in the record even if the user then
    ''' leaves the page.
    ''' </summary>
    Private Sub btnTestConnection_Click(sender As Object, e As EventArgs) Handles btnTestConnection.Click
        Dim oSettingsRecord As SystemSettingRecord = CType(SystemSettingRecordBindingSource.Current, SystemSettingRecord)
        SetProxy(oSettingsRecord)
        Using clsFrm As New frmTestConnectivityCallDialog(Me, oSettingsRecord)
            clsFrm.Execute(True, False)
        End Using
    End Sub


    ''' <summary>
    ''' Rebuilds the city autocomplete list from the selected country's cities. When no country is
    ''' selected, the previous list is left in place.
    ''' </summary>
    Private Sub cmbshpiCountry_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbshpiCountry.SelectedIndexChanged
        Dim oCityNameAutoComplete As New AutoCompleteStringCollection
        If Not Me.cmbshpiCountry.SelectedValue Is Nothing Then
            Dim oCities As List(Of CityRecord) = AddressService.GetCitiesList(CStr(Me.cmbshpiCountry.SelectedValue), False)
            oCityNameAutoComplete.AddRange((From o As CityRecord In oCities Select o.Name).ToArray())
            CType(Me.txtShprCity, TextBox).AutoCompleteCustomSource = oCityNameAutoComplete
        End If
    End Sub

    Private Sub txtShprCity_Validated(sender As Object, e As EventArgs) Handles txtShprCity.Validated
        ' Once the city passes validation it is put in proper case, e.g. "new YORK" becomes "New
        ' York".
        txtShprCity.Text = StrConv(txtShprCity.Text, VbStrConv.ProperCase)
    End Sub

    Private Sub rdSpecificProxy_CheckedChanged(sender As Object, e As EventArgs) Handles rdSpecificProxy.CheckedChanged
        txtProxyServer.Enabled = rdSpecificProxy.Checked
    End Sub

    ''' <summary>
    ''' Attached only at the end of the constructor, so this runs for user choices: it switches the
    ''' application language, then re-applies the form's resources.
    ''' </summary>
    Private Sub cmbLanguages_SelectedIndexChanged(sender As Object, e As EventArgs)
        Helpers.ChangeSelectedLanguage(cmbLanguages.SelectedValue.ToString)
        LocalizeForm()
    End Sub

    Private Sub LocalizeForm()
        ' ApplyResources sets every localized property stored under each key, not only the text,
        ' for the culture in effect when it runs.
        Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(RegistrationForm))


        resources.ApplyResources(Me.btnTestConnection, "btnTestConnection")
        resources.ApplyResources(Me.chkUseSecureConnection, "chkUseSecureConnection")
        resources.ApplyResources(Me.colSettingName, "colSettingName")
        resources.ApplyResources(Me.colSettingValue, "colSettingValue")
        resources.ApplyResources(Me.lblRegistrationNote, "lblRegistrationNote")
        resources.ApplyResources(Me.lblAccountNumber, "lblAccountNumber")
        resources.ApplyResources(Me.lblAccountPin, "lblAccountPin")
        resources.ApplyResources(Me.lblAddress, "lblAddress")
        resources.ApplyResources(Me.lblCellPhone, "lblCellPhone")
        resources.ApplyResources(Me.lblCity, "lblCity")
        resources.ApplyResources(Me.lblCompanyName, "lblCompanyName")
        resources.ApplyResources(Me.lblCompanyNote, "lblCompanyNote")
        resources.ApplyResources(Me.lblConnectivityNote, "lblConnectivityNote")
        resources.ApplyResources(Me.lblContactName, "lblContactName")
        resources.ApplyResources(Me.lblContactNote, "lblContactNote")
        resources.ApplyResources(Me.lblContactTelephone, "lblContactTelephone")
        resources.ApplyResources(Me.lblContent, "lblContent")
        resources.ApplyResources(Me.lblCountry, "lblCountry")
        resources.ApplyResources(Me.lblDefaultCurrency, "lblDefaultCurrency")
        resources.ApplyResources(Me.lblDepartment, "lblDepartment")
        resources.ApplyResources(Me.lblEmail, "lblEmail")
        resources.ApplyResources(Me.lblLanguage, "lblLanguage")
        resources.ApplyResources(Me.lblManifestForm, "lblManifestForm")
        resources.ApplyResources(Me.lblManifestPrinter, "lblManifestPrinter")
        resources.ApplyResources(Me.lblOfficeExtension, "lblOfficeExtension")
        resources.ApplyResources(Me.lblPayment, "lblPayment")
        resources.ApplyResources(Me.lblPickupAddress, "lblPickupAddress")
        resources.ApplyResources(Me.lblPickupCellPhone, "lblPickupCellPhone")
        resources.ApplyResources(Me.lblPickupCity, "lblPickupCity")
        resources.ApplyResources(Me.lblPickupClosingTime, "lblPickupClosingTime")
        resources.ApplyResources(Me.lblPickupContactName, "lblPickupContactName")
        resources.ApplyResources(Me.lblPickupLocation, "lblPickupLocation")
        resources.ApplyResources(Me.lblPickupNote, "lblPickupNote")
        resources.ApplyResources(Me.lblPickupPreferredTime, "lblPickupPreferredTime")
        resources.ApplyResources(Me.lblPickupState, "lblPickupState")
        resources.ApplyResources(Me.lblPickupTelephone, "lblPickupTelephone")
        resources.ApplyResources(Me.lblPickupZipCode, "lblPickupZipCode")
        resources.ApplyResources(Me.lblProxyNote, "lblProxyNote")
        resources.ApplyResources(Me.lblServerName, "lblServerName")
        resources.ApplyResources(Me.lblShipmentNote, "lblShipmentNote")
        resources.ApplyResources(Me.lblState, "lblState")
        resources.ApplyResources(Me.lblTelephone, "lblTelephone")
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        resources.ApplyResources(Me.lblWaybillForm, "lblWaybillForm")
        resources.ApplyResources(Me.lblWaybillPrinter, "lblWaybillPrinter")
        resources.ApplyResources(Me.lblWeight, "lblWeight")
        resources.ApplyResources(Me.lblWeightUnit, "lblWeightUnit")
        resources.ApplyResources(Me.lblZipCode, "lblZipCode")

        resources.ApplyResources(Me.rdDefaultProxy, "rdDefaultProxy")
        resources.ApplyResources(Me.rdDontUseProxy, "rdDontUseProxy")
        resources.ApplyResources(Me.rdSpecificProxy, "rdSpecificProxy")


        resources.ApplyResources(Me.wcRegistration, "wcRegistration")
        resources.ApplyResources(Me.WelcomeWizardPage1, "WelcomeWizardPage1")
        resources.ApplyResources(Me.wzpCompany, "wzpCompany")
        resources.ApplyResources(Me.wzpContact, "wzpContact")
        resources.ApplyResources(Me.wzpFinal, "wzpFinal")
        resources.ApplyResources(Me.wzpPickup, "wzpPickup")
        resources.ApplyResources(Me.wzpProxy, "wzpProxy")
        resources.ApplyResources(Me.wzpShipment, "wzpShipment")

        ' "$this" is the resource key for the form's own properties.
        resources.ApplyResources(Me, "$this")
        resources.ApplyResources(Me.wcRegistration, "wcRegistration")

        ' Applying resources to lblRegistrationNote above replaced its text, so the welcome note
        ' from the helper is set again, as in the constructor.
        lblRegistrationNote.Text = ResourcesHelper.RegistrationWizardWelcomeNoteMessage

    End Sub

    ''' <summary>
    ''' One row of the final page's summary grid: a localized setting label and the value the user
    ''' entered.
    ''' </summary>
    Private Class SettingSummary
        Public Property SettingName As String
        Public Property SettingValue As String

        ''' <summary>
        ''' The constructor assigns the auto-properties' hidden backing fields, which Visual Basic
        ''' names with a leading underscore.
        ''' </summary>
        Friend Sub New(ByVal SettingName As String,
                ByVal SettingValue As String)
            _SettingName = SettingName
            _SettingValue = SettingValue
        End Sub

    End Class

End Class
