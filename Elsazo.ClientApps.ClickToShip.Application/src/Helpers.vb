Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities.Enums
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClicktoShip.DBs.Services
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Imports Elsazo.Helpers.Net

''' <summary>
''' Shared helpers for the WinForms client, called without an instance. The first group wraps
''' platform and UI basics: an internet check that falls back to the managed network-interface list,
''' a culture switch that also stores the chosen language code, message boxes, a keypress filter for
''' numeric text boxes, and lookup-list binding for country, currency and city inputs.
''' RefereshCurrentUser rebuilds the shared LoggedInUser from the services. The Convert functions
''' move data between stored records and presentation views, mostly through ObjectHelper.Clone and
''' then filling the fields only the view has.
''' </summary>
Friend Class Helpers

#Region "API"

    ''' <summary>
    ''' Private so that callers go through the wrapper below, which catches the failure to load the
    ''' DLL.
    ''' </summary>
    <DllImport("wininet.dll", EntryPoint:="InternetGetConnectedState")>
    Private Shared Function NativeInternetGetConnectedState(<Out()> ByRef conn As Integer, val As Integer) As Boolean
    End Function

    ' Stand-in where no wininet.dll exists (Mono on Linux): connected when a network interface other than loopback is up.
    Public Shared Function InternetGetConnectedState(<Out()> ByRef conn As Integer, val As Integer) As Boolean
        ' When wininet.dll cannot be loaded, the call raises DllNotFoundException and the fallback
        ' runs instead; in that path conn is never written, so it keeps the caller's value.
        Try
            Return NativeInternetGetConnectedState(conn, val)
        Catch ex As DllNotFoundException
            ' True when at least one interface is up and is not loopback; this shows that a
            ' network link exists, not that the internet is reachable.
            Return Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces().Any(Function(o) o.OperationalStatus = Net.NetworkInformation.OperationalStatus.Up AndAlso o.NetworkInterfaceType <> Net.NetworkInformation.NetworkInterfaceType.Loopback)
        End Try
    End Function

#End Region

#Region "Methods"

    ''' <summary>
    ''' The CultureInfo constructor throws for an unknown code before anything changes; if a later
    ''' step fails, the thread culture has already switched but the code has not been saved.
    ''' </summary>
    Public Shared Sub ChangeSelectedLanguage(Code As String)
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(Code)
        ' Setting the UI culture as well makes resource lookups follow the language, while
        ' CurrentCulture covers number and date formats.
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(Code)
        SelectedLanguage = LookupListsService.GetLanguage(Code)
        DBSettingsService.SaveSelectedLanguageCode(Code)

    End Sub

    ''' <summary>
    ''' Only shows a warning box and returns normally; despite its name, it throws nothing.
    ''' </summary>
    Public Shared Sub ThrowNotImplementedException()
        MessageBox.Show("This feature is not implemented yet!", "Not Implemented Feature", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

    End Sub

    Public Shared Function HashData(Value As String) As String
        ' UnicodeEncoding gives UTF-16 little-endian bytes, so the hash depends on that encoding;
        ' a null Value makes GetBytes throw.
        Dim DataBytes As Byte() = New System.Text.UnicodeEncoding().GetBytes(Value)
        ' BitConverter.ToString turns the 16-byte MD5 digest into uppercase hex pairs joined by
        ' dashes, which is 47 characters.
        Return BitConverter.ToString(New MD5CryptoServiceProvider().ComputeHash(DataBytes))

    End Function

    Public Shared Function IsGUID(Expression As String) As Boolean
        If String.IsNullOrEmpty(Expression) Then Return False

        ' Accepts the hyphenated 8-4-4-4-12 hex form, 36 characters, with an optional brace at
        ' each end; each brace is optional on its own, so a single brace also matches.
        Dim GuidRegex As New Regex("^(\{{0,1}([0-9a-fA-F]){8}-([0-9a-fA-F]){4}-([0-9a-fA-F]){4}-([0-9a-fA-F]){4}-([0-9a-fA-F]){12}\}{0,1})$")
        Return GuidRegex.IsMatch(Expression)

    End Function

    ''' <summary>
    ''' Maps DBNull from a data reader to Nothing, so the result can be assigned to reference or
    ''' nullable properties; any other value passes through unchanged.
    ''' </summary>
    Public Shared Function GetValueFromReader(Value As Object) As Object
        If IsDBNull(Value) Then
            Return Nothing
        Else
            Return Value
        End If

    End Function

    Public Shared Sub ShowWarningMessage(WarningMessage As String, WarningTitle As String)
        MessageBox.Show(WarningMessage, WarningTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

    End Sub

    Public Shared Sub ShowErrorMessage(ErrorMessage As String, ErrorTitle As String)
        MessageBox.Show(ErrorMessage, ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Sub

    ''' <summary>
    ''' CountryRecords is ByRef and is always overwritten with the loaded list, so the caller can
    ''' reuse the same records that the combo is bound to.
    ''' </summary>
    Public Shared Sub FillCountriesCombobox(ByRef cmbCountries As ComboBox, Optional ByRef CountryRecords As List(Of CountryRecord) = Nothing)
        CountryRecords = LookupListsService.GetAllCountryRecords(Nothing)
        Dim CountriesBindingSource As New BindingSource
        CountriesBindingSource.DataSource = CountryRecords
        Dim AutoCompleteCollection As New AutoCompleteStringCollection
        For Each Country As CountryRecord In CountryRecords
            AutoCompleteCollection.Add(Country.Country_Name)
        Next
        cmbCountries.AutoCompleteMode = AutoCompleteMode.Append
        cmbCountries.AutoCompleteSource = AutoCompleteSource.CustomSource
        cmbCountries.AutoCompleteCustomSource = AutoCompleteCollection
        cmbCountries.DropDownStyle = ComboBoxStyle.DropDown
        ' DataSource is set after the autocomplete settings, and ValueMember and DisplayMember are
        ' set after it.
        cmbCountries.DataSource = CountriesBindingSource
        cmbCountries.ValueMember = "ID"
        cmbCountries.DisplayMember = "Country_Name"
        AutoCompleteCollection = Nothing
        CountriesBindingSource = Nothing
        ' Binding selects the first item, so resetting to -1 leaves no country preselected.
        cmbCountries.SelectedIndex = -1

    End Sub

    Public Shared Sub FillCitiesAutoComplete(ByRef txtCity As TextBox, CountryCode As String)
        Dim Cities As List(Of CityRecord) = AddressService.GetCitiesList(CountryCode, False)
        Dim AutoCompleteCollection As New AutoCompleteStringCollection
        ' When the service returns Nothing, the text box keeps whatever autocomplete list it had
        ' before, for example the previous country's cities.
        If Cities IsNot Nothing Then
            For Each City As CityRecord In Cities
                AutoCompleteCollection.Add(City.Name)
            Next
            txtCity.AutoCompleteMode = AutoCompleteMode.SuggestAppend
            txtCity.AutoCompleteSource = AutoCompleteSource.CustomSource
            txtCity.AutoCompleteCustomSource = AutoCompleteCollection
        End If
        AutoCompleteCollection = Nothing
        Cities = Nothing

    End Sub

    ''' <summary>
    ''' Unlike the country combo, this one does not reset SelectedIndex, so the first bound currency
    ''' stays selected.
    ''' </summary>
    Public Shared Sub FillCurrenciesCombobox(ByRef cmbCurrencies As ComboBox, Optional ByRef CurrenciesRecords As List(Of CurrencyRecord) = Nothing)
        CurrenciesRecords = LookupListsService.GetAllCurrencyRecords("Currency_Name")
        Dim CurrenciesBindingSource As New BindingSource
        CurrenciesBindingSource.DataSource = CurrenciesRecords
        Dim AutoCompleteCollection As New AutoCompleteStringCollection
        For Each Currency As CurrencyRecord In CurrenciesRecords
            AutoCompleteCollection.Add(Currency.Currency_Name)
        Next
        cmbCurrencies.DropDownStyle = ComboBoxStyle.DropDown
        cmbCurrencies.AutoCompleteMode = AutoCompleteMode.Append
        cmbCurrencies.AutoCompleteSource = AutoCompleteSource.CustomSource
        cmbCurrencies.AutoCompleteCustomSource = AutoCompleteCollection
        cmbCurrencies.DataSource = CurrenciesBindingSource
        cmbCurrencies.ValueMember = "ID"
        cmbCurrencies.DisplayMember = "Currency_Name"
        AutoCompleteCollection = Nothing
        CurrenciesBindingSource = Nothing

    End Sub

    Public Shared Sub NumericTextBox(sender As Object, e As KeyPressEventArgs, Optional ContainsDecimalPoint As Boolean = False)
        Dim SenderTextBox As TextBox = CType(sender, TextBox)
        ' And binds tighter than Or, so a '.' passes only when ContainsDecimalPoint is set and the
        ' text has no '.' yet; digits and control keys such as Backspace always pass.
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." And SenderTextBox.Text.IndexOf(".") < 0 And ContainsDecimalPoint) Then
            e.Handled = True
        End If
        ' Caps input at two decimals. For "12.34" the length is 5 and '.' is at index 2, and
        ' 2+3=5, so a key typed with the caret at 4 or 5 is blocked; with the caret at 1 a digit
        ' is still allowed.
        If SenderTextBox.SelectionStart > SenderTextBox.Text.Length - 2 And SenderTextBox.Text.IndexOf(".") >= 0 And SenderTextBox.Text.IndexOf(".") + 3 = SenderTextBox.Text.Length And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

#End Region

#Region "RefereshCurrentUser"


    ''' <summary>
    ''' Does nothing when nobody is logged in; otherwise it reloads the user by login and replaces
    ''' LoggedInUser with a new instance, so changes to group or permissions take effect.
    ''' </summary>
    Public Shared Sub RefereshCurrentUser()
        If LoggedInUser Is Nothing Then Return
        Dim CurrentUserRecord As UserRecord = UserService.GetByUserLoginUserRecord(LoggedInUser.User.User_Login)
        Dim UserGroup As UserGroupRecord = Nothing
        Dim Permissions As List(Of UserGroupPermissionRecord) = Nothing
        ' GetOne fills UserGroup and Permissions through its ByRef arguments.
        UserGroupService.GetOne(CurrentUserRecord.Group_ID, UserGroup, Permissions)
        LoggedInUser = New CurrentUser(CurrentUserRecord, UserGroup, Permissions)

    End Sub

#End Region

#Region "ConvertToOtherTypes"


    ''' <summary>
    ''' Returns Nothing, not an empty list, for a missing or empty user list.
    ''' </summary>
    Public Shared Function ConvertToUserRecordsView(_Users As List(Of UserRecord), _Groups As List(Of UserGroupRecord)) As List(Of PresentationEntities.UserRecordView)
        Dim UsersView As List(Of PresentationEntities.UserRecordView) = Nothing
        If _Users Is Nothing OrElse _Users.Count = 0 Then Return UsersView
        UsersView = New List(Of PresentationEntities.UserRecordView)
        For Each User As UserRecord In _Users
            Dim UserView As New PresentationEntities.UserRecordView
            UserView.Active = User.Active
            UserView.Group_ID = User.Group_ID
            ' _Groups must contain every user's Group_ID; Find returns Nothing for a missing
            ' group, and reading Group_Name from it throws.
            UserView.GroupName = _Groups.Find(Function(Record As UserGroupRecord) Record.ID = User.Group_ID).Group_Name
            UserView.ID = User.ID
            UserView.IsSystemUser = User.IsSystemUser
            UserView.Password = User.Password
            UserView.User_Login = User.User_Login
            UserView.User_Name = User.User_Name
            UsersView.Add(UserView)
        Next

        Return UsersView

    End Function

    Public Shared Function ConvertToWaybillRecordView(WaybillRecord As WaybillRecord) As PresentationEntities.WaybillRecordView
        Dim WaybillView = CType(ObjectHelper.Clone(WaybillRecord, GetType(PresentationEntities.WaybillRecordView)), PresentationEntities.WaybillRecordView)

        ' A validation error always shows the red icon, whatever the status; without an error,
        ' only New (red) and ValidButPending (green) set an icon, and other statuses keep the
        ' Image that Clone produced.
        If Not String.IsNullOrEmpty(WaybillView.Validation_Error) Then
            WaybillView.Image = My.Resources.Red_Delete_16_n_p
        Else
            Select Case WaybillView.Shpt_Status
                Case [Lib].Enums.WaybillStatus.New
                    WaybillView.Image = My.Resources.Red_Delete_16_n_p
                Case [Lib].Enums.WaybillStatus.ValidButPending
                    WaybillView.Image = My.Resources.Green_Checkmark_16_n_p
            End Select
        End If
        ' The flag is read from the source record; a value outside the three cases leaves
        ' PrintedFlagText unset.
        Select Case WaybillRecord.PrintedFlag
            Case [Lib].Enums.PrintedFlag.NotPrinted
                WaybillView.PrintedFlagText = "Not Printed"
            Case [Lib].Enums.PrintedFlag.Printed
                WaybillView.PrintedFlagText = "Printed"
            Case [Lib].Enums.PrintedFlag.ModifiedAfterBeingPrinted
                WaybillView.PrintedFlagText = "Modified After Being Printed"
        End Select

        Return WaybillView

    End Function

    Public Shared Function ConvertToWaybillRecord(WaybillRecordView As PresentationEntities.WaybillRecordView) As WaybillRecord
        Return CType(ObjectHelper.Clone(WaybillRecordView, GetType(WaybillRecord)), WaybillRecord)

    End Function
    Public Shared Function ConvertToCityCorrectionRecord(CityCorrectionRecordView As PresentationEntities.CityCorrectionRecordView) As CityCorrection
        Return CType(ObjectHelper.Clone(CityCorrectionRecordView, GetType(CityCorrection)), CityCorrection)

    End Function
    Public Shared Function ConvertToPickupRecordView(PickupRecord As PickupRecord) As PresentationEntities.PickupRecordView
        Dim PickupRecordView = CType(ObjectHelper.Clone(PickupRecord, GetType(PresentationEntities.PickupRecordView)), PresentationEntities.PickupRecordView)
        ' Pickup_Country must be a code the lookup service knows, because the returned record is
        ' dereferenced directly.
        PickupRecordView.PickupCountryName = LookupListsService.GetByCountryCodeCountryRecord(PickupRecord.Pickup_Country).Country_Name

        PickupRecordView.Status = If(PickupRecord.Cancelled, "Cancelled", "Scheduled")

        Return PickupRecordView

    End Function

    Public Shared Function ConvertToPickupRecord(PickupRecordView As PresentationEntities.PickupRecordView) As PickupRecord
        Return CType(ObjectHelper.Clone(PickupRecordView, GetType(PickupRecord)), PickupRecord)

    End Function


    Public Shared Function ConvertToBulkUpdateFieldReordView(BulkUpdateFieldRecord As BulkUpdateFieldRecord) As PresentationEntities.BulkUpdateFieldRecordView
        Dim BulkUpdateFieldRecordView = CType(ObjectHelper.Clone(BulkUpdateFieldRecord, GetType(PresentationEntities.BulkUpdateFieldRecordView)), PresentationEntities.BulkUpdateFieldRecordView)
        ' Clears Value to a neutral value for the data type, an empty string for Text and False
        ' for Bit; any other type keeps the cloned Value.
        Select Case BulkUpdateFieldRecordView.DataType
            Case [Lib].Enums.BulkUpdateFieldDataTypeEnum.Text
                BulkUpdateFieldRecordView.Value = String.Empty
            Case [Lib].Enums.BulkUpdateFieldDataTypeEnum.Bit
                BulkUpdateFieldRecordView.Value = False
        End Select

        Return BulkUpdateFieldRecordView

    End Function

    ''' <summary>
    ''' Returns Nothing for a missing or empty list; otherwise every permission view starts
    ''' unchecked.
    ''' </summary>
    Public Shared Function ConvertToPermissionRecordView(Permissions As List(Of PermissionRecord)) As List(Of PresentationEntities.PermissionRecordView)
        If Permissions Is Nothing OrElse Permissions.Count = 0 Then Return Nothing

        Dim PermissionsView = New List(Of PresentationEntities.PermissionRecordView)
        For Each Permission As PermissionRecord In Permissions
            Dim PermissionView As New PresentationEntities.PermissionRecordView
            PermissionView.ID = Permission.ID
            PermissionView.Text = Permission.Text
            PermissionView.Module_ID = Permission.Module_ID
            PermissionView.Checked = False
            PermissionsView.Add(PermissionView)
        Next
        Return PermissionsView

    End Function

    Public Shared Function ConvertToPermissionRecordView(Permissions As List(Of PermissionRecord),
                                                         UserGroupPermissions As List(Of UserGroupPermissionRecord)) As List(Of PresentationEntities.PermissionRecordView)
        Dim PermissionsView As New List(Of PresentationEntities.PermissionRecordView)

        ' An inner join: permissions with no matching group row are dropped, and a Permission_ID
        ' that appears twice in UserGroupPermissions produces two views. Checked comes from the
        ' group row, and both lists must be non-Nothing.
        Dim jn = (From Permission In Permissions _
            Join UserGroupPermission In UserGroupPermissions On Permission.ID Equals UserGroupPermission.Permission_ID _
            Select Permission.ID, Permission.Text, Permission.Module_ID, UserGroupPermission.Checked)

        For Each Permission In jn
            Dim PermissionView As New PresentationEntities.PermissionRecordView
            PermissionView.ID = Permission.ID
            PermissionView.Text = Permission.Text
            PermissionView.Module_ID = Permission.Module_ID
            PermissionView.Checked = Permission.Checked
            PermissionsView.Add(PermissionView)
        Next
        Return PermissionsView

    End Function

    Public Shared Function ConvertToUserGroupPermissions(Permissions As List(Of PresentationEntities.PermissionRecordView),
                                                         UserGroupPermissions As List(Of UserGroupPermissionRecord)) As List(Of UserGroupPermissionRecord)

        Dim UserGroupPermissionsList As New List(Of UserGroupPermissionRecord)

        ' Reverses the join above: ID, Permission_ID and Group_ID come from the stored rows and
        ' only Checked comes from the view, so edited checkboxes map back onto existing records;
        ' views with no stored row are left out.
        Dim jn = (From Permission In Permissions _
            Join UserGroupPermission In UserGroupPermissions On Permission.ID Equals UserGroupPermission.Permission_ID _
            Select UserGroupPermission.ID, UserGroupPermission.Permission_ID, UserGroupPermission.Group_ID, Permission.Checked)

        For Each UserGroupPermission In jn
            Dim UserGroupPermissionItem As New UserGroupPermissionRecord
            UserGroupPermissionItem.ID = UserGroupPermission.ID
            UserGroupPermissionItem.Group_ID = UserGroupPermission.Group_ID
            UserGroupPermissionItem.Permission_ID = UserGroupPermission.Permission_ID
            UserGroupPermissionItem.Checked = UserGroupPermission.Checked
            UserGroupPermissionsList.Add(UserGroupPermissionItem)
        Next
        Return UserGroupPermissionsList

    End Function

#End Region

End Class
