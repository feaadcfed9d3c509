' Keeps the single system-settings row in a shared in-memory cache and wraps the account, client
' and registration calls that depend on it. GetSettings loads the row once and trims its strings.
' Each settings write here goes through SaveSettings, which stores the record and then reloads the
' cache from the database, so the cache mirrors stored values. Many setters edit _CachedSettings
' directly, so GetSettings must have run before they are called. RegisterApplication handles
' first-time setup: remote registration, then saving the user, shipper address, pickup, settings
' and account inside transactions on the main and address-book databases, and finally the
' registration email.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClicktoShip.DBs
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Extensions
Imports Elsazo.ClientApps.ClickToShip.Lib.Proxy
Imports Elsazo.ClientApps.Lib.Framework
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts


Namespace Services


    Partial Public Class SettingsService

#Region "Shared variables"

        ''' <summary>
        ''' Shared by all callers. It is Nothing until GetSettings first loads it, and it is set
        ''' back to Nothing when registration fails, so the next GetSettings reloads it from the
        ''' database.
        ''' </summary>
        Private Shared _CachedSettings As SystemSettingRecord

#End Region

        ''' <summary>
        ''' Looks up accounts with the given number that are enabled for the payment type and
        ''' product group. PaymentType picks the flag family ("3" ThrdParty, "P" ASCC, "C" ARCC),
        ''' and ProductGroup picks the prefix: EXP gives EXP_, anything else gives DOM_. Example:
        ''' "C" with "DOM" filters on Number = AccountNo and DOM_ARCC = True. Any other PaymentType
        ''' filters on the number only.
        ''' </summary>
        Public Shared Function ValidateAccountPerPaymentAndProductType(ByVal AccountNo As String, ByVal PaymentType As String, ByVal ProductGroup As String) As List(Of AccountRecord)

            Dim _SearchOptions As New SearchOptions
            Dim _AccountRecords As New List(Of AccountRecord)

            _SearchOptions.FilterOptions.Add(New FilterByOptions("Number", FilterByOptions.FilterOperatorOptions.EqualsTo, AccountNo))
            If PaymentType = "3" Then
                If ProductGroup = Enums.ProductGroupEnum.EXP.ToString Then
                    _SearchOptions.FilterOptions.Add(New FilterByOptions("EXP_ThrdParty", FilterByOptions.FilterOperatorOptions.EqualsTo, True))
                Else
                    _SearchOptions.FilterOptions.Add(New FilterByOptions("DOM_ThrdParty", FilterByOptions.FilterOperatorOptions.EqualsTo, True))
                End If
            ElseIf PaymentType = "P" Then
                If ProductGroup = Enums.ProductGroupEnum.EXP.ToString Then
                    _SearchOptions.FilterOptions.Add(New FilterByOptions("EXP_ASCC", FilterByOptions.FilterOperatorOptions.EqualsTo, True))
                Else
                    _SearchOptions.FilterOptions.Add(New FilterByOptions("DOM_ASCC", FilterByOptions.FilterOperatorOptions.EqualsTo, True))
                End If
            ElseIf PaymentType = "C" Then
                If ProductGroup = Enums.ProductGroupEnum.EXP.ToString Then
                    _SearchOptions.FilterOptions.Add(New FilterByOptions("EXP_ARCC", FilterByOptions.FilterOperatorOptions.EqualsTo, True))
                Else
                    _SearchOptions.FilterOptions.Add(New FilterByOptions("DOM_ARCC", FilterByOptions.FilterOperatorOptions.EqualsTo, True))
                End If
            End If

            Using _DB As New DBMain
                _AccountRecords = _DB.DB.SelectAll(Of AccountRecord)(_SearchOptions)
            End Using

            Return _AccountRecords

        End Function

        ''' <summary>
        ''' Uses the same payment-type and product-group mapping as
        ''' ValidateAccountPerPaymentAndProductType but has no number filter, so an unrecognised
        ''' PaymentType adds no filter at all.
        ''' </summary>
        Public Shared Function GetAccountsByPaymentType(ByVal PaymentType As String, ByVal ProductGroup As String) As List(Of AccountRecord)

            Dim _SearchOptions As New SearchOptions
            Dim _AccountRecords As New List(Of AccountRecord)

            If PaymentType = "3" Then
                If ProductGroup = Enums.ProductGroupEnum.EXP.ToString Then
                    _SearchOptions.FilterOptions.Add(New FilterByOptions("EXP_ThrdParty", FilterByOptions.FilterOperatorOptions.EqualsTo, True))
                Else
                    _SearchOptions.FilterOptions.Add(New FilterByOptions("DOM_ThrdParty", FilterByOptions.FilterOperatorOptions.EqualsTo, True))
                End If
            ElseIf PaymentType = "P" Then
                If ProductGroup = Enums.ProductGroupEnum.EXP.ToString Then
                    _SearchOptions.FilterOptions.Add(New FilterByOptions("EXP_ASCC", FilterByOptions.FilterOperatorOptions.EqualsTo, True))
                Else
                    _SearchOptions.FilterOptions.Add(New FilterByOptions("DOM_ASCC", FilterByOptions.FilterOperatorOptions.EqualsTo, True))
                End If
            ElseIf PaymentType = "C" Then
                If ProductGroup = Enums.ProductGroupEnum.EXP.ToString Then
                    _SearchOptions.FilterOptions.Add(New FilterByOptions("EXP_ARCC", FilterByOptions.FilterOperatorOptions.EqualsTo, True))
                Else
                    _SearchOptions.FilterOptions.Add(New FilterByOptions("DOM_ARCC", FilterByOptions.FilterOperatorOptions.EqualsTo, True))
                End If
            End If

            Using _DB As New DBMain
                _AccountRecords = _DB.DB.SelectAll(Of AccountRecord)(_SearchOptions)
            End Using

            Return _AccountRecords

        End Function

        ''' <summary>
        ''' Sends the new email to the remote service first and only then stores it in the settings
        ''' row, so if the remote call throws, the local setting is left unchanged.
        ''' </summary>
        Public Shared Sub UpdateRegistrationEmail(ByVal Email As String)

            Dim _Client As New Client
            _Client.UpdateRegistrationEmail(GetClientInfo, Email)

            Dim _CachedSetting = SettingsService.GetSettings
            _CachedSetting.Customer_Email = Email
            SettingsService.SaveSettings(_CachedSetting)

        End Sub

        ''' <summary>
        ''' Opens its own main database connection for callers that don't already hold one.
        ''' </summary>
        Public Shared Function GetClientInfo(Optional ByRef Minimal As Boolean = False) As ClientInfo

            Using db As New DBMain
                Return GetClientInfo(db, Minimal)
            End Using

        End Function

        ''' <summary>
        ''' Built from the cached settings. A registered installation reports its GUID and
        ''' Station_ID as Entity, while an unregistered one sends only the application and OS
        ''' versions.
        ''' </summary>
        Friend Shared Function GetClientInfo(DB As DBMain, Optional ByRef Minimal As Boolean = False) As ClientInfo

            Dim _CachedSetting = SettingsService.GetSettings

            ' v5.0: GUID can be null
            If _CachedSetting.Registration_GUID IsNot Nothing Then
                Return New ClientInfo() With {
                        .RegistrationGuid = _CachedSetting.Registration_GUID.Value,
                        .Entity = _CachedSetting.Station_ID,
                        .ApplicationVersion = SettingsService.GetSystemVersion,
                        .OSWindowsVersion = GetOSVersion()
                    }
            Else
                Return New ClientInfo() With {
                        .ApplicationVersion = SettingsService.GetSystemVersion,
                        .OSWindowsVersion = GetOSVersion()
                    }
            End If

        End Function

#Region "Local settings"

        ''' <summary>
        ''' Single needs the local settings table to hold exactly one row; with no rows or several
        ''' rows it throws.
        ''' </summary>
        Friend Shared Function GetLocalSettings(ByVal DB As DBLocal) As LocalSettingRecord

            Return DB.DB.SelectAll(Of LocalSettingRecord).Single

        End Function

        Public Shared Function GetLocalSettings() As LocalSettingRecord

            Using _DB As New DBLocal
                Return GetLocalSettings(_DB)
            End Using

        End Function

#End Region

#Region "System settings"

        ''' <summary>
        ''' Lazy load: the first call reads the only settings row and trims its string properties.
        ''' Later calls return the same cached object, so changes made to it are visible to every
        ''' caller even before they are saved.
        ''' </summary>
        Public Shared Function GetSettings() As SystemSettingRecord

            If _CachedSettings Is Nothing Then
                Using _DB As New DBMain
                    _CachedSettings = _DB.DB.SelectAll(Of SystemSettingRecord).Single()
                End Using
                _CachedSettings.TrimStringProperties
            End If

            Return _CachedSettings

        End Function

        ''' <summary>
        ''' Fills each empty default product with the first product of its group; in VB, Nothing
        ''' also compares equal to "". A default stays empty when its group has no products, and the
        ''' record is saved even when nothing changed.
        ''' </summary>
        Public Shared Sub SetDefaultProducts()

            Dim _SystemSettingRecord = SettingsService.GetSettings

            ' Set the default domestic and default international products
            If _SystemSettingRecord.Def_Dom_Product = "" AndAlso
                LookupListsService.GetByProductGroupProductRecords(Enums.ProductGroupEnum.DOM.ToString).Count > 0 Then

                _SystemSettingRecord.Def_Dom_Product = LookupListsService _
                    .GetByProductGroupProductRecords(Enums.ProductGroupEnum.DOM.ToString) _
                    .FirstOrDefault _
                    .Product_Code

            End If

            If _SystemSettingRecord.Def_Exp_Product = "" AndAlso
                LookupListsService.GetByProductGroupProductRecords(Enums.ProductGroupEnum.EXP.ToString).Count > 0 Then

                _SystemSettingRecord.Def_Exp_Product = LookupListsService _
                    .GetByProductGroupProductRecords(Enums.ProductGroupEnum.EXP.ToString) _
                    .FirstOrDefault _
                    .Product_Code

            End If

            SettingsService.SaveSettings(_SystemSettingRecord)

        End Sub

        ''' <summary>
        ''' Writes the record, then replaces the cache with a fresh, trimmed read of the row, so the
        ''' cache reflects what the database holds rather than the object passed in. It uses the
        ''' caller's connection, so inside a transaction the cache holds uncommitted values.
        ''' </summary>
        Friend Shared Sub SaveSettings(ByVal SystemSettingRecord As SystemSettingRecord, ByVal DB As DBMain)

            DB.DB.Update(SystemSettingRecord)
            _CachedSettings = DB.DB.SelectAll(Of SystemSettingRecord).Single()
            _CachedSettings.TrimStringProperties

        End Sub

        Public Shared Sub SaveSettings(ByVal SystemSettingRecord As SystemSettingRecord)

            Using _DB As New DBMain
                SaveSettings(SystemSettingRecord, _DB)
            End Using

        End Sub

        ''' <summary>
        ''' Reads the row straight from the database instead of from the cache. Settings count as
        ''' ready once a registration GUID has been stored.
        ''' </summary>
        Friend Shared Function AreSettingsReady(ByVal DB As DBMain) As Boolean

            Dim _Settings As SystemSettingRecord
            Dim _Ready As Boolean

            _Settings = DB.DB.SelectAll(Of SystemSettingRecord).Single()

            If _Settings.Registration_GUID Is Nothing Then
                _Ready = False
            Else
                _Ready = True
            End If

            Return _Ready

        End Function

        Public Shared Function AreSettingsReady() As Boolean

            Using _DB As New DBMain
                Return AreSettingsReady(_DB)
            End Using

        End Function

#End Region

        ''' <summary>
        ''' Registers remotely first and stops with a ContactCustomerCare error if that fails,
        ''' before anything local is written. On success it saves the user (only when Apply_Security
        ''' is set), the default shipper address with its contact, the default pickup, the settings
        ''' and, if it is missing, the account, then completes both transactions.
        ''' </summary>
        Public Shared Function RegisterApplication(ByVal SystemSettingRecord As SystemSettingRecord,
                                                   ByVal AddressBookRecord As AddressBookRecord,
                                                   ByVal DepartmentContactRecord As DepartmentContactRecord,
                                                   ByVal PickupRecord As PickupRecord,
                                                   ByVal UserRecordNew As UserRecord,
                                                   ByVal AccountPIN As String, ByVal Password As String) As FunctionResponse

            Dim _FuncResponse As New FunctionResponse

            ' Clearing the GUID here means the record only gets one from a successful remote
            ' registration.
            SystemSettingRecord.Registration_Date = Date.Now
            SystemSettingRecord.Country_Code = AddressBookRecord.Country_Code
            SystemSettingRecord.Registration_GUID = Nothing
            Dim vstationid As String = ""
            Dim _ClientInfo = SettingsService.GetClientInfo
            Dim _Client As New Client(SystemSettingRecord)
            Dim _Status = _Client.RegisterCustomer(_ClientInfo, SystemSettingRecord.Customer_AcctNo, AccountPIN, AddressBookRecord.Country_Code, vstationid)

            If Not _Status.Result Then
                _FuncResponse.AddErrorCode(New ErrorCode("ContactCustomerCare"))
                Return _FuncResponse
            Else
                ' Registration successful
                SystemSettingRecord.Registration_GUID = _ClientInfo.RegistrationGuid
                SystemSettingRecord.Station_ID = vstationid
                ' Both databases are opened with True and finished by the CompleteTransaction
                ' calls below; any early return or exception leaves these Using blocks without
                ' reaching those calls.
                Using _DB As New DBMain(True), _DBAddressBook As New DBAddressbook(True)


                    ' Save defauls records (user, address, department, pickup)
                    If SystemSettingRecord.Apply_Security = True Then
                        UserService.SaveUserRecord(UserRecordNew, _DB)
                    End If

                    DepartmentContactRecord.Dept_Default = True
                    AddressBookRecord.Is_Shipper = True
                    AddressBookRecord.Default_Shpr = True
                    Dim _Contacts As New List(Of DepartmentContactRecord)
                    _Contacts.Add(DepartmentContactRecord)
                    AddressBookRecord.Shpr_Acct_No = SystemSettingRecord.Customer_AcctNo
                    ' A refused address (e.g. no company name) is reported, and nothing is completed.
                    Dim _AddressResponse As FunctionResponse = AddressBookService.SaveAddressBookRecord(AddressBookRecord, _Contacts, Nothing, False, _DBAddressBook, 0)
                    If _AddressResponse.HasErrors Then
                        _FuncResponse.AddErrorCodes(_AddressResponse.ErrorCodes)
                        Return _FuncResponse
                    End If

                    PickupRecord.DefaultPickup = True
                    ' A missing pickup account number defaults to the customer account, and a
                    ' vehicle type of 0 defaults to type 1.
                    If PickupRecord.acct_no Is Nothing Then
                        PickupRecord.acct_no = SystemSettingRecord.Customer_AcctNo
                    End If
                    If PickupRecord.Vehicle_Type = 0 Then
                        PickupRecord.Vehicle_Type = 1
                    End If
                    PickupService.SavePickupRecord(PickupRecord, _DB)


                    ' Save system settings
                    Try
                    SaveSettings(SystemSettingRecord, _DB)

                    ' Write the account record
                    Dim _AccountRecord As New AccountRecord
                    ' The account is registered locally only when no record for the customer
                    ' number exists yet. Its errors are added to the response but don't stop the
                    ' transactions from completing.
                    _AccountRecord = AccountService.GetByNumberAccountRecord(SystemSettingRecord.Customer_AcctNo, _DB)
                    If _AccountRecord Is Nothing Then
                        Dim _FuncResp As FunctionResponse = AccountService.RegisterAccount(SystemSettingRecord.Customer_AcctNo, AccountPIN, AddressBookRecord.Company_Name, AddressBookRecord.Country_Code, "", 0, "", "")
                        If _FuncResp.HasErrors Then
                            _FuncResponse.AddErrorCodes(_FuncResp.ErrorCodes)
                        End If
                    End If


                    _DB.DB.CompleteTransaction()
                    _DBAddressBook.DB.CompleteTransaction()
                    Catch
                        ' SaveSettings already filled the cache from the uncommitted transaction,
                        ' so it is cleared to make the next GetSettings reread the stored row.
                        _CachedSettings = Nothing
                        Throw
                    End Try


                    ' Runs only after both CompleteTransaction calls, and through SaveSettings it
                    ' opens its own DBMain rather than using _DB.
                    SettingsService.UpdateRegistrationEmail(DepartmentContactRecord.Dept_ContactEmail)

                End Using

            End If
            Return _FuncResponse

        End Function


        ''' <summary>
        ''' Prefixes the message with the account number and email, each left empty when missing.
        ''' Example: account "123", no email and message "boom" give "123||boom".
        ''' </summary>
        Public Shared Sub LogException(ByVal Message As String)

            Dim _AccountOwnerEmail As String
            Dim _SystemsSetting = GetSettings()
            _AccountOwnerEmail = If(Not String.IsNullOrEmpty(_SystemsSetting.Customer_AcctNo), _SystemsSetting.Customer_AcctNo, String.Empty) _
                        & "|" & If(Not String.IsNullOrEmpty(_SystemsSetting.Customer_Email), _SystemsSetting.Customer_Email, String.Empty)

            Message = _AccountOwnerEmail + "|" + Message

            Using _DB As New DBMain
                Using _Client As New Client(_DB)
                    _Client.LogException(SettingsService.GetClientInfo(_DB), Message)
                End Using
            End Using
        End Sub

        ''' <summary>
        ''' Throws the service's description as a ValidationException when the connectivity call
        ''' fails; on success it returns nothing.
        ''' </summary>
        Public Shared Sub TestNetworkConnection(ByVal Settings As SystemSettingRecord)

            Dim _Status As CallResponse
            Dim _ClientOnline As Boolean

            Using _Client As New Client(Settings)
                _Status = _Client.TestConnectivity(SettingsService.GetClientInfo, _ClientOnline)
                If Not _Status.Result Then Throw New ValidationException(_Status.Description)
            End Using

        End Sub

        ''' <summary>
        ''' Returns only the online flag from the connectivity call. It builds the client from
        ''' _CachedSettings, which GetSettings must already have loaded.
        ''' </summary>
        Public Shared Function TestNetworkConnection() As Boolean

            Using _Client As New Client(_CachedSettings)
                Dim _ClientOnline As Boolean
                Dim _Status = _Client.TestConnectivity(SettingsService.GetClientInfo, _ClientOnline)
                Return _ClientOnline
            End Using

        End Function

        ''' <summary>
        ''' Joins four dot-separated parts; for example, Version 10.0.19045.0 gives "10.0.19045.0".
        ''' </summary>
        Public Shared Function GetOSVersion() As String

            Dim _Version As Version

            _Version = Environment.OSVersion.Version

            Return $"{_Version.Major}.{_Version.Minor}.{_Version.Build}.{_Version.Revision}"

        End Function

        ''' <summary>
        ''' Saves through the caller's connection so the timestamp joins its work. Like the setters
        ''' below, it edits _CachedSettings directly, which GetSettings must already have loaded.
        ''' </summary>
        Public Shared Sub UpdateLastAccountDetailsRefresh(ByVal DB As DBMain)
            _CachedSettings.LastAccountDetailsRefresh = DateTime.Now
            SettingsService.SaveSettings(_CachedSettings, DB)
        End Sub

        Public Shared Sub UpdateLastCitiesCorrectionRefresh(ByVal DB As DBMain)
            _CachedSettings.LastCitiesCorrectionsRefresh = DateTime.Now
            SettingsService.SaveSettings(_CachedSettings, DB)
        End Sub

        ''' <summary>
        ''' Copies the four range bounds into the cached settings and saves them; DisableShield
        ''' below resets all four to 0.
        ''' </summary>
        Public Shared Sub EnableShield(ByVal ShieldBusinessAmountsRanges As ShieldBusinessAmountsRanges)

            _CachedSettings.ShieldEnabled = True
            _CachedSettings.ShieldExpMaxValue = ShieldBusinessAmountsRanges.ExpMaxValue
            _CachedSettings.ShieldExpMinValue = ShieldBusinessAmountsRanges.ExpMinValue
            _CachedSettings.ShieldDomMaxValue = ShieldBusinessAmountsRanges.DomMaxValue
            _CachedSettings.ShieldDomMinValue = ShieldBusinessAmountsRanges.DomMinValue
            SettingsService.SaveSettings(_CachedSettings)

        End Sub

        Public Shared Sub DisableShield()

            _CachedSettings.ShieldEnabled = False
            _CachedSettings.ShieldExpMaxValue = 0
            _CachedSettings.ShieldExpMinValue = 0
            _CachedSettings.ShieldDomMaxValue = 0
            _CachedSettings.ShieldDomMinValue = 0
            SettingsService.SaveSettings(_CachedSettings)

        End Sub

        Public Shared Sub SetAutoManifestingAfterPrinting(ByVal Value As Boolean)
            _CachedSettings.EnableAutoManifestingAfterPrinting = Value
            SettingsService.SaveSettings(_CachedSettings)
        End Sub

        Public Shared Sub SetShowReceiverPhonesOnLabels(ByVal Value As Boolean)
            _CachedSettings.ShowReceiverPhonesOnLabels = Value
            SettingsService.SaveSettings(_CachedSettings)
        End Sub

        ''' <summary>
        ''' One value sets both the domestic and the export stock limits.
        ''' </summary>
        Public Shared Sub SetMaxStockRange(ByVal Value As Integer)
            _CachedSettings.MaxDomInStock = Value
            _CachedSettings.MaxExpInStock = Value
            SettingsService.SaveSettings(_CachedSettings)
        End Sub

        Public Shared Sub SetLimitationOfLiabilities(ByVal LimitationOfLiabilityEXP As String, ByVal LimitationOfLiabilityDOM As String)
            _CachedSettings.LimitationOfLiabilityEXP = LimitationOfLiabilityEXP
            _CachedSettings.LimitationOfLiabilityDOM = LimitationOfLiabilityDOM
            SettingsService.SaveSettings(_CachedSettings)
        End Sub

    End Class

End Namespace
