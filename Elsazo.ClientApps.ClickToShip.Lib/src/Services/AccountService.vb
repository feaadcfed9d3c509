' Keeps the local account table in step with the remote service reached through the proxy client,
' and reports waybill stock per account. Registration calls the remote service first and saves
' locally only after both remote calls succeed. Removal refuses the default account, then removes
' it remotely and locally. The refresh builds request lists from every stored account, sends them
' through up to four remote calls, and writes the replies back in one DB block. Failed remote
' calls surface as exceptions carrying the reply description, while business refusals come back as
' error codes in a FunctionResponse; settings from SettingsService (default account number,
' station, shield flag) steer all of these paths.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Imports Elsazo.ClientApps.Lib.Framework
Imports Elsazo.ClientApps.Lib.Framework.SearchOptions
Imports Elsazo.ClientApps.Lib.Framework.Common.Serialization
Imports Elsazo.ClientApps.ClicktoShip.DBs

Namespace Services
    ''' <summary>
    ''' All members are Shared and the class holds no fields, so each call opens its own DBMain
    ''' unless a Friend overload is handed one by the caller.
    ''' </summary>
    Public Class AccountService

#Region "Functions"

        ''' <summary>
        ''' Returns available waybill counts keyed "DOM" and "EXP". The account must exist, because
        ''' its range types are read without a Nothing check. The global dictionary from
        ''' WaybillRangeService is expected to hold both keys whenever one side is not range type 3.
        ''' </summary>
        Public Shared Function GetAccountStockCount(Number As String) As Dictionary(Of String, Integer)
            Dim AccountRecord As AccountRecord = GetByNumberAccountRecord(Number)
            ' Fetched before the range-type test because both the early return and the mixed case
            ' below use it.
            Dim StockAvailableLoads As Dictionary(Of String, Integer) = WaybillRangeService.GetWaybillsAvailableLoads
            ' When neither side uses range type 3, the global dictionary object itself is
            ' returned, not a new one.
            If AccountRecord.RangeTypeDOM <> 3 AndAlso AccountRecord.RangeTypeEXP <> 3 Then
                Return StockAvailableLoads
            End If

            ' A new dictionary is built so that the global counts are never modified.
            Dim CustomStockAvailableLoads As New Dictionary(Of String, Integer)

            If AccountRecord.RangeTypeDOM = 3 Then
                ' Looks up the account's own DOM range by account ID, using the same extra
                ' arguments as the EXP lookup below.
                Dim AccountRange As AccountRangeRecord = AccountRangeService.GetOne(AccountRecord.ID, "DOM", 1, True)
                Dim Count As Integer = 0
                ' The count is inclusive of both ends. For example, ToWaybill 1050 and
                ' CurrentWaybill 1001 give 1050 - 1001 + 1 = 50. With no range found the count
                ' stays 0.
                If AccountRange IsNot Nothing Then Count = AccountRange.ToWaybill - AccountRange.CurrentWaybill + 1
                CustomStockAvailableLoads.Add("DOM", Count)

            Else
                ' The DOM side does not use range type 3, so the global DOM count is copied
                ' unchanged.
                CustomStockAvailableLoads.Add("DOM", StockAvailableLoads("DOM"))
            End If

            If AccountRecord.RangeTypeEXP = 3 Then
                ' Same lookup as the DOM side, for the EXP range.
                Dim AccountRange As AccountRangeRecord = AccountRangeService.GetOne(AccountRecord.ID, "EXP", 1, True)
                Dim Count As Integer = 0
                If AccountRange IsNot Nothing Then Count = AccountRange.ToWaybill - AccountRange.CurrentWaybill + 1
                CustomStockAvailableLoads.Add("EXP", Count)

            Else
                CustomStockAvailableLoads.Add("EXP", StockAvailableLoads("EXP"))
            End If

            Return CustomStockAvailableLoads
        End Function

        ''' <summary>
        ''' Returns nothing itself. Whatever the proxy call leaves in the passed list is what the
        ''' caller gets back. The success branch is empty, and a failed reply throws an Exception
        ''' with the reply description.
        ''' </summary>
        Public Shared Sub GetCustomerAccountsWeightFactors(ByRef CustomerAccountsWeightFactors As List(Of CustomerAccountWeightFactor))
            Using CTSClient As New ClickToShip.Lib.Proxy.Client
                Dim CallResponse As CallResponse = CTSClient.GetCustomerWeightFactor(CustomerAccountsWeightFactors)

                If CallResponse.Result = True Then

                Else
                    Throw New Exception(CallResponse.Description)
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Nothing for SearchOptions is replaced by a fresh default instance, so callers may omit
        ''' it to select every record.
        ''' </summary>
        Public Shared Function GetAllAccountRecords(Optional ByVal SearchOptions As Elsazo.ClientApps.Lib.Framework.SearchOptions = Nothing) As List(Of AccountRecord)
            Using Local_DB As New DBs.DBMain
                If SearchOptions Is Nothing Then SearchOptions = New Elsazo.ClientApps.Lib.Framework.SearchOptions
                Return Local_DB.DB.SelectAll(Of AccountRecord)(SearchOptions)
            End Using
        End Function

        ''' <summary>
        ''' Opens and disposes its own DBMain. Callers that already hold a DB, for example inside a
        ''' transaction, use the Friend overload instead.
        ''' </summary>
        Public Shared Function GetByNumberAccountRecord(AccountNumber As String) As AccountRecord
            Using Local_DB As New DBs.DBMain
                Return GetByNumberAccountRecord(AccountNumber, Local_DB)
            End Using
        End Function

        Friend Shared Function GetByNumberAccountRecord(AccountNumber As String, DB As DBMain) As AccountRecord
            ' Returns the first record whose Number matches, or Nothing when none does.
            Return DB.DB.SelectAll(Of AccountRecord)("Number", AccountNumber).FirstOrDefault
        End Function

        Public Shared Sub SaveAccountRecord(AccountRecord As AccountRecord)
            Using Local_DB As New DBs.DBMain
                SaveAccountRecord(AccountRecord, Local_DB)
            End Using
        End Sub

        ''' <summary>
        ''' ID 0 marks a record not yet stored, so it is added. Any other ID updates the existing
        ''' row, which is how RegisterAccount turns a nonzero AccountID into an update.
        ''' </summary>
        Friend Shared Sub SaveAccountRecord(AccountRecord As AccountRecord, DB As DBMain)
            If AccountRecord.ID = 0 Then
                DB.DB.Add(AccountRecord)
            Else
                DB.DB.Update(AccountRecord)
            End If
        End Sub

        Public Shared Sub DeleteAccountRecord(AccountRecord As AccountRecord)
            Using Local_DB As New DBs.DBMain
                ' Deletes by ID only; no other field of the passed record is used.
                Local_DB.DB.Delete(Of AccountRecord)(AccountRecord.ID)
            End Using
        End Sub

        ''' <summary>
        ''' The call can throw errors so use Try Catch in the call
        ''' </summary>
        ''' <param name="AccountNumber"></param>
        ''' <param name="AccountPIN"></param>
        ''' <param name="Name"></param>
        ''' <param name="Country"></param>
        ''' <param name="AccountID">If zero new account record will be generated</param>
        ''' <remarks></remarks>
        Public Shared Function RegisterAccount(AccountNumber As String, AccountPIN As String, Name As String, Country As String, Optional TaxID As String = "", Optional AccountID As Integer = 0, Optional IOSS As String = "", Optional EORI As String = "") As FunctionResponse
            ' On success the returned FunctionResponse carries no error codes. A mismatch with the
            ' default account adds an error code and returns without saving. Any failed remote
            ' call throws instead.
            Dim FunctionResponse As New FunctionResponse

            ' Only country and tax ID are set before the register call. Entity, ARCC/ASCC, range
            ' types and IsBlocked are read from this object afterwards, so the code relies on the
            ' register call to fill them.
            Dim RegisteredAccountRecord As New RegisteredAccountRecord
            RegisteredAccountRecord.CountryCode = Country
            RegisteredAccountRecord.TaxID = TaxID

            Dim SystemSettingRecord As SystemSettingRecord = SettingsService.GetSettings
            Dim ClientInfo As BusinessEntities.ClientInfo = SettingsService.GetClientInfo
            Dim CallResponse As New CallResponse

            Using CTSClient As New ClickToShip.Lib.Proxy.Client
                ' The station ID comes from the stored system settings, read once above.
                CallResponse = CTSClient.RegisterAccount(ClientInfo, AccountNumber, AccountPIN, SystemSettingRecord.Station_ID, RegisteredAccountRecord)
                If CallResponse.Result = True Then
                    ''Get other account details and assign to account, in this case ManualAWBEntry
                    RegisteredAccountRecord.IOSS = IOSS
                    RegisteredAccountRecord.EORI = EORI

                    Dim RegisteredAccountsSettings As New List(Of RegisteredAccountSettingsRecord)
                    ' A one-entry settings request for the new account, seeded with
                    ' AllowManualAWBEntry as "False" so the key exists when it is read back below.
                    Dim RegisteredAccountSettings As New RegisteredAccountSettingsRecord With {.Number = AccountNumber,
                                                                                               .Entity = RegisteredAccountRecord.Entity,
                                                                                               .CountryCode = RegisteredAccountRecord.CountryCode}
                    RegisteredAccountSettings.Settings.Add(Enums.CustomerSetting.AllowManualAWBEntry, False.ToString)
                    RegisteredAccountsSettings.Add(RegisteredAccountSettings)
                    CallResponse = CTSClient.GetRegisteredAccountsSettings(SettingsService.GetClientInfo, RegisteredAccountsSettings)

                    If CallResponse.Result = True Then
                        ' Index 0 is safe because exactly one entry was added. CBool converts the
                        ' string value, such as "True" or "False", held under the key.
                        Dim AllowManualAWBNumberEntry As Boolean = CBool(RegisteredAccountsSettings(0).Settings(Enums.CustomerSetting.AllowManualAWBEntry))

                        ' The new account is compared with the default account (Customer_AcctNo).
                        ' If the default account is not stored locally yet, for example on the
                        ' first registration, the check is skipped.
                        Dim AccountRecord = AccountService.GetByNumberAccountRecord(SystemSettingRecord.Customer_AcctNo)
                        'And only if account is having same type of waybill as that of Default account 
                        If (AccountRecord IsNot Nothing AndAlso AccountRecord.AllowManualAWBNumberEntry <> AllowManualAWBNumberEntry) Then
                            ' Nothing has been written locally at this point, so refusing here
                            ' leaves the DB unchanged.
                            FunctionResponse.AddErrorCode(New ErrorCode("OnlyAccountsOfTheSameNatureCanBeAdded", Nothing))
                            Return FunctionResponse
                        End If

                        Dim CTSAccountRecord As New AccountRecord
                        ' AccountID 0 makes SaveAccountRecord insert; an existing ID overwrites
                        ' that row with the freshly registered values.
                        CTSAccountRecord.ID = AccountID
                        CTSAccountRecord.Number = AccountNumber
                        CTSAccountRecord.Name = Name
                        CTSAccountRecord.CountryCode = Country
                        CTSAccountRecord.Entity = RegisteredAccountRecord.Entity
                        CTSAccountRecord.DOM_ARCC = RegisteredAccountRecord.DOM_ARCC
                        CTSAccountRecord.DOM_ASCC = RegisteredAccountRecord.DOM_ASCC
                        CTSAccountRecord.DOM_ThrdParty = RegisteredAccountRecord.DOM_ThrdParty
                        CTSAccountRecord.RangeTypeDOM = RegisteredAccountRecord.RangeTypeDOM
                        CTSAccountRecord.EXP_ARCC = RegisteredAccountRecord.EXP_ARCC
                        CTSAccountRecord.EXP_ASCC = RegisteredAccountRecord.EXP_ASCC
                        CTSAccountRecord.EXP_ThrdParty = RegisteredAccountRecord.EXP_ThrdParty
                        CTSAccountRecord.RangeTypeEXP = RegisteredAccountRecord.RangeTypeEXP
                        CTSAccountRecord.AllowManualAWBNumberEntry = AllowManualAWBNumberEntry
                        CTSAccountRecord.IsBlocked = RegisteredAccountRecord.IsBlocked
                        ' Shield fields start empty or zero. UpdateRegisteredAccountsInformation
                        ' fills them only when shield is enabled in the system settings.
                        CTSAccountRecord.ExpShieldServices = String.Empty
                        CTSAccountRecord.DomShieldServices = String.Empty
                        CTSAccountRecord.IsShieldAllDomShipmentsEnabled = False
                        CTSAccountRecord.ShieldAllDomShipmentsAmount = 0
                        CTSAccountRecord.ShieldAllDomShipmentsCurrency = String.Empty
                        CTSAccountRecord.IsShieldAllExpShipmentsEnabled = False
                        CTSAccountRecord.ShieldAllExpShipmentsAmount = 0
                        CTSAccountRecord.ShieldAllExpShipmentsCurrency = String.Empty
                        CTSAccountRecord.IOSS = RegisteredAccountRecord.IOSS
                        CTSAccountRecord.TaxID = RegisteredAccountRecord.TaxID
                        CTSAccountRecord.EORI = RegisteredAccountRecord.EORI

                        ' The save and the range disabling share this DB and are completed
                        ' together by CompleteTransaction at the end of the block.
                        Using DB As New DBMain(True)
                            SaveAccountRecord(CTSAccountRecord, DB)
                            If CTSAccountRecord.AllowManualAWBNumberEntry = True Then
                                ' Runs only for accounts whose fetched setting allows manual AWB
                                ' entry.
                                AccountRangeService.DisableAllAccountsRanges(DB)
                            End If
                            DB.DB.CompleteTransaction()
                        End Using
                    Else
                        ' A failed settings call throws after the remote registration has already
                        ' succeeded, but before anything is saved locally.
                        Throw New Exception(CallResponse.Description)
                    End If
                Else
                    ' A failed register call throws before any settings or local work is done.
                    Throw New Exception(CallResponse.Description)
                End If
            End Using

            Return FunctionResponse
        End Function

        ''' <summary>
        ''' Returns an error code instead of throwing when the default account is targeted.
        ''' Otherwise errors come only from the calls themselves.
        ''' </summary>
        Public Shared Function RemoveAccount(AccountNumber As String) As FunctionResponse
            Dim FunctionResponse As New FunctionResponse

            Dim SystemSettingRecord As SystemSettingRecord = SettingsService.GetSettings
            ' The comparison ignores case with the invariant culture, so "ab12" matches a default
            ' of "AB12" and is refused.
            If (String.Equals(AccountNumber, SystemSettingRecord.Customer_AcctNo, StringComparison.InvariantCultureIgnoreCase)) Then
                FunctionResponse.AddErrorCode(New ErrorCode("CannotDeleteDefaultAccount", Nothing))
                Return FunctionResponse
            End If

            Using CTSClient As New ClickToShip.Lib.Proxy.Client
                ' The reply from the remote removal is not inspected; the local delete follows
                ' regardless.
                CTSClient.RemoveAccount(SettingsService.GetClientInfo(), AccountNumber)
            End Using

            DeleteAccountRecord(GetByNumberAccountRecord(AccountNumber))

            Return FunctionResponse
        End Function

        ''' <summary>
        ''' Works in three phases: read every local account into three request lists keyed by
        ''' account number, send them to the remote service, then write the replies back inside one
        ''' DBMain(True) block. Any failed remote call throws before the write phase, leaving local
        ''' data untouched.
        ''' </summary>
        Public Shared Sub UpdateRegisteredAccountsInformation()
            Dim Accounts As New List(Of AccountRecord)
            Dim RegisteredAccounts As New List(Of RegisteredAccountRecord)
            Dim RegisteredAccountsSettings As New List(Of RegisteredAccountSettingsRecord)
            Dim AccountShieldServices As New List(Of AccountShieldServices)

            Dim SystemSettingRecord As SystemSettingRecord = SettingsService.GetSettings

            Using Local_DB As New DBs.DBMain
                Accounts = Local_DB.DB.SelectAll(Of AccountRecord)
                For Each AccountRecord As AccountRecord In Accounts
                    ' Each stored range is sent with Found set to True plus its ID and Active
                    ' flag. In the write phase a range whose Found comes back False is deleted
                    ' locally, and the others get their Active flag updated.
                    Dim Ranges As List(Of RegisteredAccountRangeRecord) = AccountRangeService.GetAll(New SearchOptions("AccountID", AccountRecord.ID), Local_DB).ConvertAll(Function(o) New RegisteredAccountRangeRecord With {.Active = o.Active, .Found = True, .ID = o.ID})
                    Dim RegisteredAccountRecord As New RegisteredAccountRecord With {.CountryCode = AccountRecord.CountryCode,
                                                                                     .DOM_ARCC = AccountRecord.DOM_ARCC,
                                                                                     .DOM_ASCC = AccountRecord.DOM_ASCC,
                                                                                     .DOM_ThrdParty = AccountRecord.DOM_ThrdParty,
                                                                                     .EXP_ARCC = AccountRecord.EXP_ARCC,
                                                                                     .EXP_ASCC = AccountRecord.EXP_ASCC,
                                                                                     .EXP_ThrdParty = AccountRecord.EXP_ThrdParty,
                                                                                     .Entity = AccountRecord.Entity,
                                                                                     .Number = AccountRecord.Number,
                                                                                     .RangeTypeDOM = AccountRecord.RangeTypeDOM,
                                                                                     .RangeTypeEXP = AccountRecord.RangeTypeEXP,
                                                                                     .Ranges = Ranges,
                                                                                     .TaxID = AccountRecord.TaxID,
                                                                                     .IsBlocked = AccountRecord.IsBlocked}

                    RegisteredAccounts.Add(RegisteredAccountRecord)

                    Dim RegisteredAccountSettings As New RegisteredAccountSettingsRecord
                    RegisteredAccountSettings.Number = AccountRecord.Number
                    RegisteredAccountSettings.Entity = AccountRecord.Entity
                    RegisteredAccountSettings.CountryCode = AccountRecord.CountryCode
                    ' The current local flag is sent as the starting value, and the reply value
                    ' replaces it in the write phase.
                    RegisteredAccountSettings.Settings.Add(Enums.CustomerSetting.AllowManualAWBEntry, AccountRecord.AllowManualAWBNumberEntry.ToString)
                    RegisteredAccountsSettings.Add(RegisteredAccountSettings)

                    ' Shield entries are sent with empty or zero values. They are only requested
                    ' and applied when ShieldEnabled is set.
                    AccountShieldServices.Add(New BusinessEntities.AccountShieldServices With {.AccountNumber = AccountRecord.Number,
                                                                                               .AccountEntity = AccountRecord.Entity,
                                                                                               .AccountCountryCode = AccountRecord.CountryCode,
                                                                                               .ExpShieldServices = String.Empty,
                                                                                               .DomShieldServices = String.Empty,
                                                                                               .IsShieldAllExpShipmentsEnabled = False,
                                                                                               .ShieldAllExpShipmentsAmount = 0,
                                                                                               .ShieldAllExpShipmentsCurrency = String.Empty,
                                                                                               .IsShieldAllDomShipmentsEnabled = False,
                                                                                               .ShieldAllDomShipmentsAmount = 0,
                                                                                               .ShieldAllDomShipmentsCurrency = String.Empty})
                Next
            End Using

            Using CTSClient As New ClickToShip.Lib.Proxy.Client
                ' ClientInfo is fetched once and reused for the three calls that take it; the
                ' account-information call does not take it.
                Dim ClientInfo As BusinessEntities.ClientInfo = SettingsService.GetClientInfo
                Dim CallResponse As CallResponse = CTSClient.GetRegisteredAccountsInformation(RegisteredAccounts)
                If CallResponse.Result = False Then
                    Throw New Exception(CallResponse.Description)
                End If

                CallResponse = CTSClient.GetRegisteredAccountsSettings(ClientInfo, RegisteredAccountsSettings)
                If CallResponse.Result = False Then
                    Throw New Exception(CallResponse.Description)
                End If


                'Only if shield services are enabled on the User PC
                If SystemSettingRecord.ShieldEnabled = True Then
                    CallResponse = CTSClient.GetAccountsShieldServices(ClientInfo, AccountShieldServices)
                    If CallResponse.Result = False Then
                        Throw New Exception(CallResponse.Description)
                    End If
                End If

                ' The reply fills ExpCODLimit and DomCODLimit on the same RegisteredAccounts
                ' objects, which the write phase copies into each account.
                CallResponse = CTSClient.GetCODLimitSettings(ClientInfo, RegisteredAccounts)
                If CallResponse.Result = False Then
                    Throw New Exception(CallResponse.Description)
                End If

            End Using

            ' DBMain(True), ended by CompleteTransaction below, groups every account save, range
            ' change and the refresh timestamp together.
            Using Local_DB As New DBs.DBMain(True)
                For Each RegisteredAccountRecord In RegisteredAccounts
                    ' RegisteredAccounts was built from Accounts in phase one, so matching by
                    ' Number links each reply back to its stored record.
                    Dim AccountRecord As AccountRecord = Accounts.Find(Function(o) o.Number = RegisteredAccountRecord.Number)
                    Dim RunRangesServiceDisableAllAccountsRanges As Boolean = False
                    'And only if account is having same type of waybill as that of Default account
                    If AccountRecord.AllowManualAWBNumberEntry = False Then
                        If CBool(RegisteredAccountsSettings.Find(Function(o) o.Number = RegisteredAccountRecord.Number).Settings(Enums.CustomerSetting.AllowManualAWBEntry)) = True Then
                            RunRangesServiceDisableAllAccountsRanges = True
                        End If
                    End If

                    AccountRecord.CountryCode = RegisteredAccountRecord.CountryCode
                    AccountRecord.DOM_ARCC = RegisteredAccountRecord.DOM_ARCC
                    AccountRecord.DOM_ASCC = RegisteredAccountRecord.DOM_ASCC
                    AccountRecord.DOM_ThrdParty = RegisteredAccountRecord.DOM_ThrdParty
                    AccountRecord.Entity = RegisteredAccountRecord.Entity
                    AccountRecord.EXP_ARCC = RegisteredAccountRecord.EXP_ARCC
                    AccountRecord.EXP_ASCC = RegisteredAccountRecord.EXP_ASCC
                    AccountRecord.EXP_ThrdParty = RegisteredAccountRecord.EXP_ThrdParty
                    AccountRecord.RangeTypeDOM = RegisteredAccountRecord.RangeTypeDOM
                    AccountRecord.RangeTypeEXP = RegisteredAccountRecord.RangeTypeEXP
                    AccountRecord.AllowManualAWBNumberEntry = CBool(RegisteredAccountsSettings.Find(Function(o) o.Number = RegisteredAccountRecord.Number).Settings(Enums.CustomerSetting.AllowManualAWBEntry))
                    AccountRecord.IsBlocked = RegisteredAccountRecord.IsBlocked

                    'Reset shield related information for the accounts
                    AccountRecord.ExpShieldServices = String.Empty
                    AccountRecord.DomShieldServices = String.Empty
                    AccountRecord.IsShieldAllExpShipmentsEnabled = False
                    AccountRecord.ShieldAllExpShipmentsAmount = 0
                    AccountRecord.ShieldAllExpShipmentsCurrency = String.Empty
                    AccountRecord.IsShieldAllDomShipmentsEnabled = False
                    AccountRecord.ShieldAllDomShipmentsAmount = 0
                    AccountRecord.ShieldAllDomShipmentsCurrency = String.Empty

                    AccountRecord.ExpCODLimit = RegisteredAccountRecord.ExpCODLimit
                    AccountRecord.DomCODLimit = RegisteredAccountRecord.DomCODLimit

                    ' A locally held tax ID is kept; the remote one is taken only when the local
                    ' value is empty or "0".
                    If (String.IsNullOrEmpty(AccountRecord.TaxID) OrElse AccountRecord.TaxID = "0") Then
                        AccountRecord.TaxID = RegisteredAccountRecord.TaxID
                    End If

                    'Only if shield services are enabled on the User PC
                    If SystemSettingRecord.ShieldEnabled = True Then
                        ' Looked up by account number, matching the AccountNumber set when the
                        ' shield list was built in phase one.
                        Dim AccountShieldServicesData = AccountShieldServices.Find(Function(o) o.AccountNumber = RegisteredAccountRecord.Number)
                        AccountRecord.ExpShieldServices = AccountShieldServicesData.ExpShieldServices.ToStringSafe
                        AccountRecord.DomShieldServices = AccountShieldServicesData.DomShieldServices.ToStringSafe
                        AccountRecord.IsShieldAllExpShipmentsEnabled = AccountShieldServicesData.IsShieldAllExpShipmentsEnabled
                        AccountRecord.ShieldAllExpShipmentsAmount = AccountShieldServicesData.ShieldAllExpShipmentsAmount
                        AccountRecord.ShieldAllExpShipmentsCurrency = AccountShieldServicesData.ShieldAllExpShipmentsCurrency.ToStringSafe
                        AccountRecord.IsShieldAllDomShipmentsEnabled = AccountShieldServicesData.IsShieldAllDomShipmentsEnabled
                        AccountRecord.ShieldAllDomShipmentsAmount = AccountShieldServicesData.ShieldAllDomShipmentsAmount
                        AccountRecord.ShieldAllDomShipmentsCurrency = AccountShieldServicesData.ShieldAllDomShipmentsCurrency.ToStringSafe
                    End If

                    ' The account is saved before its ranges are processed, all within the same
                    ' transaction.
                    SaveAccountRecord(AccountRecord, Local_DB)

                    'Ranges Processing
                    For Each RegisteredAccountRangeRecord In RegisteredAccountRecord.Ranges
                        ' Found True means reload the range and copy Active if it still exists
                        ' locally; Found False means delete it by ID.
                        If RegisteredAccountRangeRecord.Found Then
                            Dim AccountRange As AccountRangeRecord = AccountRangeService.GetOne(RegisteredAccountRangeRecord.ID, Local_DB)
                            If AccountRange Is Nothing = False Then
                                AccountRange.Active = RegisteredAccountRangeRecord.Active
                                AccountRangeService.Save(AccountRange, Local_DB)
                            End If
                        Else
                            AccountRangeService.Delete(RegisteredAccountRangeRecord.ID, Local_DB)
                        End If
                    Next

                    ' Runs after this account's range updates, so those Active values cannot undo
                    ' it. Ranges of accounts handled later in the loop are still updated
                    ' afterwards.
                    If RunRangesServiceDisableAllAccountsRanges = True Then
                        AccountRangeService.DisableAllAccountsRanges(Local_DB)
                    End If

                Next
                ' The refresh time is written in the same transaction, so it is completed only
                ' together with the account changes.
                SettingsService.UpdateLastAccountDetailsRefresh(Local_DB)
                Local_DB.DB.CompleteTransaction()
            End Using
        End Sub

#End Region

    End Class
End Namespace
