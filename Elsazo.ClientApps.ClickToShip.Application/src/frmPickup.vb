' A Windows Forms screen collects the details of a pickup request and passes them to a submit
' dialog. On load it fills the account, vehicle, location and country lists. It then fills the
' fields from either a new default pickup record or one built from a waybill, depending on whether
' WaybillID was set before the form was shown. A waybill list supplied through Waybills is shown
' in the grid and passed through unchanged on save. Saving validates the controls and warns if a
' pickup already exists for the chosen date. It then builds a fresh PickupRecord from the controls
' and closes the form only when the submit dialog reports success.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.Lib.Framework

Public Class frmPickup

#Region "Variables"

    Private _PickupRecord As PickupRecord = Nothing
    Private _Waybills As List(Of WaybillRecord) = Nothing
    ''' <summary>
    ''' Stays False until the end of frmPickup_Load, so cmbCountries_SelectedIndexChanged skips
    ''' filling the city autocomplete while BindPickup sets the country.
    ''' </summary>
    Private _LoadingComplete As Boolean = False
    ''' <summary>
    ''' Zero means no waybill: load picks a default record and the pickup date becomes the current
    ''' time; any other value loads the pickup from that waybill.
    ''' </summary>
    Private _WaybillID As Integer = 0

    Private _Accounts As List(Of AccountRecord) = Nothing
    Private _Vehicles As List(Of VehicleRecord) = Nothing
    Private _Locations As List(Of PickupLocationRecord) = Nothing

#End Region

#Region "Properties"

    ''' <summary>
    ''' Must be set before the form loads, because frmPickup_Load binds the grid from this list only
    ''' once.
    ''' </summary>
    Public WriteOnly Property Waybills() As List(Of WaybillRecord)
        Set(ByVal value As List(Of WaybillRecord))
            _Waybills = value
        End Set
    End Property

    ''' <summary>
    ''' Read only in frmPickup_Load and BindPickup, so it must be assigned before the form is shown
    ''' to have any effect.
    ''' </summary>
    Public WriteOnly Property WaybillID() As Integer
        Set(ByVal value As Integer)
            _WaybillID = value
        End Set
    End Property

#End Region

#Region "Event Procedures"

    Private Sub frmPickup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadAccounts()
        ' The lists are bound before BindPickup so that its SelectedValue assignments can find
        ' matching items in each data source.
        BindAccounts()

        LoadVehicles()
        BindVehicles()

        LoadLocations()
        BindLocations()

        BindCountries()

        If _WaybillID = 0 Then
            LoadDefaultPickup()
        Else
            LoadPickupUsingWaybill()
        End If
        BindPickup()

        BindWaybills()

        ValidationProvider1.AddHandlers()

        _LoadingComplete = True


        ' Called by hand with Nothing arguments, which the handler never reads. The country set
        ' during BindPickup was ignored while _LoadingComplete was False, so this call fills the
        ' city autocomplete for it now.
        cmbCountries_SelectedIndexChanged(Nothing, Nothing)

        ' The handler looks up the selected account by its position in _Accounts, which lines up
        ' with the combo only because the combo is bound directly to that list.
        AddHandler cmbAccounts.Validating, AddressOf cmbAccounts_Validating

    End Sub

#End Region

#Region "Private Procedures"


    Private Sub LoadDefaults()
        dtpPickupDate.Value = Now
    End Sub

    Private Sub LoadAccounts()
        _Accounts = AccountService.GetAllAccountRecords(Nothing)
    End Sub

    Private Sub BindAccounts()
        cmbAccounts.DataSource = _Accounts
        ' Display and value are both Number, so SelectedValue is the account number string, the
        ' same value that BindPickup assigns and that save reads into acct_no.
        cmbAccounts.DisplayMember = "Number"
        cmbAccounts.ValueMember = "Number"
    End Sub

    Private Sub LoadVehicles()
        _Vehicles = PickupService.GetAllVehicleTypes()
    End Sub

    Private Sub BindVehicles()
        cmbVehicles.DataSource = _Vehicles
        cmbVehicles.DisplayMember = "Vehicle_Type"
        ' SelectedValue is the vehicle ID, which save converts back to an Integer with CInt.
        cmbVehicles.ValueMember = "ID"
    End Sub

    Private Sub LoadLocations()
        _Locations = PickupService.GetAllPickupLocationRecords()
    End Sub

    Private Sub BindLocations()
        cmbLocations.DataSource = _Locations
        cmbLocations.DisplayMember = "Location_Name"
        cmbLocations.ValueMember = "ID"
    End Sub

    Private Sub BindCountries()

        Helpers.FillCountriesCombobox(cmbCountries, Nothing)

    End Sub

    Private Sub BindWaybills()
        ' With no waybill list supplied, the grid is left unbound.
        If _Waybills IsNot Nothing Then
            grdShipments.DataSource = _Waybills
            grdShipments.RefreshDataSource()
        End If
    End Sub

    Private Sub LoadDefaultPickup()
        _PickupRecord = PickupService.NewPickupRecord()
    End Sub

    Private Sub LoadPickupUsingWaybill()
        _PickupRecord = PickupService.LoadNewPickupFromWaybill(_WaybillID)
    End Sub

    Private Sub BindPickup()
        If _PickupRecord IsNot Nothing Then
            cmbAccounts.SelectedValue = _PickupRecord.acct_no
            txtCompany.Text = _PickupRecord.Pickup_Company
            txtContact.Text = _PickupRecord.Pickup_Contact
            txtPhone.Text = _PickupRecord.Pickup_Phone
            txtExtension.Text = _PickupRecord.Pickup_TelExt
            txtMobile.Text = _PickupRecord.Pickup_Mobile
            txtAddress.Text = _PickupRecord.Pickup_Address1
            cmbCountries.SelectedValue = _PickupRecord.Pickup_Country
            txtState.Text = _PickupRecord.Pickup_State
            txtCity.Text = _PickupRecord.Pickup_City
            txtPostCode.Text = _PickupRecord.Pickup_Zip
            txtEmail.Text = _PickupRecord.Pickup_Email
            ' The location is matched by its displayed name through Text rather than by ID, and
            ' save reads it back the same way.
            cmbLocations.Text = _PickupRecord.Pickup_Area
            cmbVehicles.SelectedValue = _PickupRecord.Vehicle_Type
            ' New pickups start at the current time, while waybill-based pickups keep the date
            ' stored on the record.
            If _WaybillID = 0 Then
                dtpPickupDate.Value = Now
            Else
                dtpPickupDate.Value = _PickupRecord.Pickup_Date
            End If
            dtpReadyTime.Value = _PickupRecord.Pickup_Time
            dtpUntil.Value = _PickupRecord.Closure_Time
            txtInstructions.Text = _PickupRecord.instructions
        End If
    End Sub

#End Region

#Region "Event Procedures"

    Private Sub llCompany_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llCompany.LinkClicked

        Using dlg As New frmAddressBookSelection
            dlg.ShowShipperAddressesOnly = True
            If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim saddr = dlg.SelectedAddressBook
                If saddr IsNot Nothing Then
                    txtCompany.Text = saddr.CompanyName
                    txtContact.Text = saddr.ContactName
                    txtAddress.Text = saddr.Address
                    txtCity.Text = saddr.City
                    txtPostCode.Text = saddr.PostCode
                    txtState.Text = saddr.State
                    cmbCountries.SelectedValue = saddr.Country
                    txtPhone.Text = saddr.ContactPhone
                    txtExtension.Text = saddr.ContactPhoneExt
                    txtMobile.Text = saddr.ContactMobile
                    txtEmail.Text = saddr.ContactEmail
                    ' IIf turns a missing account number into an empty string, which matches no
                    ' item and so clears the account selection.
                    cmbAccounts.SelectedValue = IIf(saddr.AccountNumber Is Nothing, String.Empty, saddr.AccountNumber)
                End If
            End If

        End Using

    End Sub

    Private Sub cmbCountries_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCountries.SelectedIndexChanged
        ' SelectedIndex -1 means no country is selected, in which case SelectedValue could not be
        ' turned into a country key.
        If cmbCountries.SelectedIndex <> -1 AndAlso _LoadingComplete Then
            Helpers.FillCitiesAutoComplete(txtCity, cmbCountries.SelectedValue.ToString)
        End If
    End Sub

    Private Sub cmbAccounts_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If Me.cmbAccounts.SelectedIndex <> -1 Then
            ' For example, SelectedIndex 2 reads the third entry of _Accounts, the same record the
            ' combo shows, because the combo's data source is that list.
            If Me._Accounts(cmbAccounts.SelectedIndex).IsBlocked Then
                Me.ValidationProvider1.SetError(Me.cmbAccounts, ResourcesHelper.BlockedAccountMessage)
                ' Cancelling keeps focus on the combo and makes ValidateChildren in save return
                ' False, which blocks submission for a blocked account.
                e.Cancel = True
            Else
                Me.ValidationProvider1.SetError(Me.cmbAccounts, String.Empty)
            End If
        End If
    End Sub

    Private Sub bbiSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSave.ItemClick

        If Me.ValidateChildren Then
            ' An existing pickup for the same date needs confirmation; No is the default button,
            ' and answering No leaves the form open with nothing submitted.
            If PickupService.IsPickupRequestedForDate(Me.dtpPickupDate.Value) = True Then
                If MessageBox.Show(Me, ResourcesHelper.DuplicatePickupMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If


            ' A new record is built on every save, so values from the record loaded at startup
            ' survive only as far as they are still in the controls.
            _PickupRecord = New PickupRecord
            _PickupRecord.acct_no = Convert.ToString(cmbAccounts.SelectedValue)
            _PickupRecord.Pickup_Company = txtCompany.Text.Trim
            _PickupRecord.Pickup_Contact = txtContact.Text.Trim
            _PickupRecord.Pickup_Phone = txtPhone.Text.Trim
            _PickupRecord.Pickup_TelExt = txtExtension.Text.Trim
            _PickupRecord.Pickup_Mobile = txtMobile.Text.Trim
            _PickupRecord.Pickup_Address1 = txtAddress.Text.Trim
            _PickupRecord.Pickup_Country = Convert.ToString(cmbCountries.SelectedValue)
            _PickupRecord.Pickup_State = txtState.Text.Trim
            _PickupRecord.Pickup_City = txtCity.Text.Trim
            _PickupRecord.Pickup_Zip = txtPostCode.Text.Trim
            _PickupRecord.Pickup_Email = txtEmail.Text.Trim
            _PickupRecord.Pickup_Area = cmbLocations.Text.ToString()
            ' Throws if no vehicle is selected, because SelectedValue would be Nothing.
            _PickupRecord.Vehicle_Type = CInt(cmbVehicles.SelectedValue.ToString())
            _PickupRecord.Pickup_Date = dtpPickupDate.Value
            _PickupRecord.Pickup_Time = dtpReadyTime.Value
            _PickupRecord.Closure_Time = dtpUntil.Value
            _PickupRecord.instructions = txtInstructions.Text.Trim

            ' The vehicle's display text is passed alongside the record; the form closes only when
            ' Execute returns True, otherwise it stays open for correction.
            Using frm As New frmSubmitPickupCallDialog(Me, _PickupRecord, _Waybills, cmbVehicles.Text.ToString())
                If frm.Execute(True, False) Then
                    Me.Close()
                End If
            End Using

        End If

    End Sub

    Private Sub bbiCancel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCancel.ItemClick
        Me.Close()
    End Sub

#End Region

End Class
