' Loads the account, vehicle, location and country lists into combo boxes, then fills the fields
' from the stored default pickup record when one exists. On save it writes the trimmed field
' values back into that same record, or a new one, and saves it as the default before closing.
' _PickupRecord is shared between loading and saving, so an existing default is updated instead of
' a second one being created.
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Public Class frmPickupDefaults

    Private _Countries As List(Of CountryRecord) = Nothing
    ''' <summary>
    ''' Set from the stored default at load, and stays Nothing when none exists until save creates a
    ''' new record.
    ''' </summary>
    Private _PickupRecord As PickupRecord = Nothing

    ''' <summary>
    ''' The lists are bound before the default pickup because setting SelectedValue only selects an
    ''' item already in a combo's data source.
    ''' </summary>
    Private Sub PickupDefaults_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BindAccounts()
        BindVehicles()
        BindLocations()
        BindCountries()
        BindDefaultPickup()

        'Assign validation to all controls
        Me.ValidationProvider1.AddHandlers()
    End Sub

    Private Sub BindAccounts()
        Dim accountList = AccountService.GetAllAccountRecords(Nothing)

        Me.cmbAccounts.DataSource = accountList
        ' The account Number is both shown and used as the value, so the record's acct_no string
        ' can be matched through SelectedValue.
        Me.cmbAccounts.DisplayMember = "Number"
        Me.cmbAccounts.ValueMember = "Number"
    End Sub

    Private Sub BindVehicles()
        Dim vehicles = PickupService.GetAllVehicleTypes()

        Me.cmbVehicles.DataSource = vehicles
        Me.cmbVehicles.DisplayMember = "Vehicle_Type"
        Me.cmbVehicles.ValueMember = "ID"
    End Sub

    Private Sub BindLocations()
        Dim locations = PickupService.GetAllPickupLocationRecords()

        Me.cmbDefaultPickupLocation.DataSource = locations
        Me.cmbDefaultPickupLocation.DisplayMember = "Location_Name"
        Me.cmbDefaultPickupLocation.ValueMember = "ID"
    End Sub

    Private Sub BindCountries()
        Helpers.FillCountriesCombobox(cmbCountries, _Countries)
    End Sub

    Private Sub BindDefaultPickup()
        _PickupRecord = PickupService.GetDefaultPickupRecord

        If (_PickupRecord Is Nothing = False) Then
            ' An empty stored account falls back to the customer account number from settings; IIf
            ' evaluates both branches, so the settings are read even when acct_no is filled.
            cmbAccounts.SelectedValue = IIf(String.IsNullOrEmpty(_PickupRecord.acct_no), SettingsService.GetSettings.Customer_AcctNo, _PickupRecord.acct_no)

            txtCompany.Text = _PickupRecord.Pickup_Company
            txtContact.Text = _PickupRecord.Pickup_Contact
            txtPhone.Text = _PickupRecord.Pickup_Phone
            txtMobile.Text = _PickupRecord.Pickup_Mobile
            txtEmail.Text = _PickupRecord.Pickup_Email
            txtAddressLine1.Text = _PickupRecord.Pickup_Address1
            txtAddressLine2.Text = _PickupRecord.Pickup_Address2
            cmbCountries.SelectedValue = _PickupRecord.Pickup_Country
            txtState.Text = _PickupRecord.Pickup_State
            txtCity.Text = _PickupRecord.Pickup_City
            txtZipCode.Text = _PickupRecord.Pickup_Zip
            cmbVehicles.SelectedValue = _PickupRecord.Vehicle_Type
            ' The location is matched by its displayed name rather than by ID, mirroring the save,
            ' which stores the combo's Text.
            cmbDefaultPickupLocation.Text = _PickupRecord.Pickup_Area
            dtpPreferredTime.Value = _PickupRecord.Pickup_Time
            dtpAvailableUntil.Value = _PickupRecord.Closure_Time
        End If
    End Sub

    ''' <summary>
    ''' The previous city is cleared because it belongs to the old country, and the city suggestions
    ''' are reloaded only when a country is selected.
    ''' </summary>
    Private Sub cmbCountries_SelectedIndexChanged(sender As Object, e As EventArgs)
        txtCity.Text = String.Empty

        If Not cmbCountries.SelectedValue Is Nothing Then
            Helpers.FillCitiesAutoComplete(txtCity, cmbCountries.SelectedValue)
        End If
    End Sub

#Region "Save Default Pickup"

    Private Sub bbiSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSave.ItemClick
        ' ValidateChildren runs the validation handlers added at load; if any control fails,
        ' nothing is saved and the form stays open.
        If Me.ValidateChildren = True Then
            If _PickupRecord Is Nothing Then
                _PickupRecord = New PickupRecord
            End If

            _PickupRecord.acct_no = cmbAccounts.SelectedValue
            _PickupRecord.Pickup_Company = txtCompany.Text.Trim
            _PickupRecord.Pickup_Contact = txtContact.Text.Trim
            _PickupRecord.Pickup_Phone = txtPhone.Text.Trim
            _PickupRecord.Pickup_Mobile = txtMobile.Text.Trim
            _PickupRecord.Pickup_Email = txtEmail.Text.Trim
            _PickupRecord.Pickup_Address1 = txtAddressLine1.Text.Trim
            _PickupRecord.Pickup_Address2 = txtAddressLine2.Text.Trim
            _PickupRecord.Pickup_Country = cmbCountries.SelectedValue
            _PickupRecord.Pickup_State = txtState.Text.Trim
            _PickupRecord.Pickup_City = txtCity.Text.Trim
            _PickupRecord.Pickup_Zip = txtZipCode.Text.Trim
            _PickupRecord.Vehicle_Type = cmbVehicles.SelectedValue
            _PickupRecord.Pickup_Area = cmbDefaultPickupLocation.Text
            _PickupRecord.Pickup_Time = dtpPreferredTime.Value
            _PickupRecord.Closure_Time = dtpAvailableUntil.Value
            _PickupRecord.DefaultPickup = True 'Change to true here so default pickup stays, even if not pre-populated
            ' Pickup_Date is stamped with the current time on every save.
            _PickupRecord.Pickup_Date = Now

            PickupService.SavePickupRecord(_PickupRecord)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Closes without saving, so edits on the form are not written to _PickupRecord.
    ''' </summary>
    Private Sub bbiCancel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCancel.ItemClick
        Me.Close()
    End Sub

#End Region

End Class
