' Defines the WCF service contract the client calls for tracking, waybill ranges, manifesting,
' pickups, account registration, address-book backup, rating and reference data. Most operations
' take a ClientInfo first and return a CallResponse. The data itself travels back in ByRef
' parameters, which WCF serializes into the reply alongside the return value. Operations marked
' IsOneWay return nothing: the caller does not wait for the service to finish and receives no
' fault if it fails. A few lookups, such as the weight factor, stock range and scheme calls, take
' no ClientInfo at all.
Imports System.ServiceModel
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Imports Elsazo.ClientApps.ClicktoShip.DBs.DataEntities

Namespace Contract
    ''' <summary>
    ''' WCF uses the interface name as the contract name when the attribute sets none, so renaming
    ''' this interface changes the contract that clients bind to.
    ''' </summary>
    <ServiceContract()>
    Public Interface IService_6_0

        ''' <summary>
        ''' Tracking results come back in the ByRef list, while the CallResponse reports the outcome
        ''' of the call itself.
        ''' </summary>
        <OperationContract()>
        Function TrackWaybill(ByVal ClientInfo As ClientInfo, ByVal TrackRequestRecord As TrackRequestRecord, ByRef TrackResponseRecords As List(Of TrackResponseRecord)) As CallResponse

        ''' <summary>
        ''' ClientInfo and Entity are both ByRef, so registration can hand back an updated client
        ''' identity and the entity for the account.
        ''' </summary>
        <OperationContract()>
        Function RegisterCustomer(ByRef ClientInfo As ClientInfo, ByVal AccountNumber As String, ByVal PINNumber As String, ByVal CountryCode As String, ByRef Entity As String) As CallResponse

        ''' <summary>
        ''' WaybillCount is a Short, so one request can ask for at most 32767 waybills; the allotted
        ''' range comes back in WaybillRangeRecord.
        ''' </summary>
        <OperationContract()>
        Function GetWaybillRange(ByVal ClientInfo As ClientInfo, ByVal WaybillCount As Short, ByRef WaybillRangeRecord As WaybillRangeRecord) As CallResponse

        ''' <summary>
        ''' The three manifest calls are one-way, so the client gets no confirmation or error back
        ''' from them; each variant adds one more payload to the same manifest header and waybill
        ''' list.
        ''' </summary>
        <OperationContract(IsOneWay:=True)>
        Sub ManifestWaybills(ByVal ClientInfo As ClientInfo, ByVal ManifestRecord As ManifestRecord, ByVal WaybillRecords As List(Of DataEntities.WaybillRecord))

        ''' <summary>
        ''' Commercial invoices are sent as raw byte arrays in a dictionary keyed by string.
        ''' </summary>
        <OperationContract(IsOneWay:=True)>
        Sub ManifestWaybillsWithCommercialInvoices(ByVal ClientInfo As ClientInfo, ByVal ManifestRecord As ManifestRecord, ByVal WaybillRecords As List(Of DataEntities.WaybillRecord), ByVal CommercialInvoices As Dictionary(Of String, Byte()))

        ''' <summary>
        ''' Waybill items are grouped as one list per string key.
        ''' </summary>
        <OperationContract(IsOneWay:=True)>
        Sub ManifestWaybillsWithCommercialInvoicesAndItems(ByVal ClientInfo As ClientInfo, ByVal ManifestRecord As ManifestRecord, ByVal WaybillRecords As List(Of DataEntities.WaybillRecord), ByVal CommercialInvoices As Dictionary(Of String, Byte()), ByVal WaybillItems As Dictionary(Of String, List(Of WaybillItemRecord)))

        ''' <summary>
        ''' The pickup record is ByRef, so the copy the service returns replaces the caller's.
        ''' </summary>
        <OperationContract()>
        Function LogPickupRequest(ByVal ClientInfo As ClientInfo, ByRef PickupRequestRecord As PickupRecord, ByVal WaybillRecords As List(Of DataEntities.WaybillRecord)) As CallResponse

        ''' <summary>
        ''' Has the same shape as LogPickupRequest, with an added vehicle type.
        ''' </summary>
        <OperationContract()>
        Function SubmitPickupRequest(ByVal ClientInfo As ClientInfo, ByRef PickupRequestRecord As PickupRecord, ByVal VehicleType As String, ByVal WaybillRecords As List(Of DataEntities.WaybillRecord)) As CallResponse

        <OperationContract()>
        Function CheckForUpdates(ByVal ClientInfo As ClientInfo, ByRef UpgradeTaskRecords As List(Of ClicktoShip.DBs.DataEntities.UpgradeTaskRecord)) As CallResponse

        <OperationContract(IsOneWay:=True)>
        Sub RemoveAccount(ByVal ClientInfo As ClientInfo, ByVal AccountNumber As String)

        <OperationContract()>
        Function AddAccount(ByVal ClientInfo As ClientInfo, ByVal AccountNumber As String, ByVal AccountPin As String, ByVal Entity As String, ByRef AddAccountRecord As AddAccountRecord) As CallResponse

        ''' <summary>
        ''' This call is one-way, so the client cannot learn from it whether the cancellation
        ''' succeeded.
        ''' </summary>
        <OperationContract(IsOneWay:=True)>
        Sub CancelPickup(ByVal ClientInfo As ClientInfo, ByVal PickupRecord As PickupRecord)

        ''' <summary>
        ''' This call is one-way, so the client does not wait for the message to be stored.
        ''' </summary>
        <OperationContract(IsOneWay:=True)>
        Sub LogException(ByVal ClientInfo As ClientInfo, ByVal Message As String)

        <OperationContract()>
        Function GetNews(ByVal ClientInfo As ClientInfo, ByRef NewsRecords As List(Of NewsRecord)) As CallResponse

        <OperationContract()>
        Function TestConnectivity(ByVal ClientInfo As ClientInfo, ByRef Result As Boolean) As CallResponse

        <OperationContract(IsOneWay:=True)>
        Sub SendAddressBook(ByVal ClientInfo As ClientInfo, ByVal ZippedAddressBookDatabase As Byte())

        <OperationContract(IsOneWay:=True)>
        Sub DeleteAddressBook(ByVal ClientInfo As ClientInfo)

        ''' <summary>
        ''' The zipped database bytes for the given RestoreReference come back through the ByRef
        ''' array.
        ''' </summary>
        <OperationContract()>
        Function GetAddressBook(ByVal ClientInfo As ClientInfo, ByVal RestoreReference As System.Guid, ByRef ZippedAddressBookDatabase As Byte()) As CallResponse

        ''' <summary>
        ''' SavedAddressBookDate is a nullable Date, so it can come back with no value.
        ''' </summary>
        <OperationContract()>
        Function IsAddressBookAvailable(ByVal ClientInfo As ClientInfo, ByRef AddressBookAvailable As Boolean, ByRef SavedAddressBookDate As Date?) As CallResponse

        <OperationContract()>
        Function CalculateRate(ByVal ClientInfo As ClientInfo, ByRef CalculateRateRecord As RateCalculationRecord) As CallResponse

        ''' <summary>
        ''' Parallels CalculateRate but takes a different record type; both return the rate by
        ''' filling the ByRef record.
        ''' </summary>
        <OperationContract()>
        Function CalculateRateNew(ByVal ClientInfo As ClientInfo, ByRef RateCalculateRecord As RateCalculateRecord) As CallResponse

        <OperationContract(IsOneWay:=True)>
        Sub UpdateRegistrationEmail(ByVal ClientInfo As ClientInfo, ByVal EmailAddress As String)

        <OperationContract()>
        Function GetRoadFrieghtSettings(ByVal ClientInfo As ClientInfo, ByRef RoadFreightSettings As List(Of DataEntities.RoadFreightSettingRecord)) As CallResponse

        <OperationContract()>
        Function GetLocalSettings(ByVal ClientInfo As ClientInfo, ByRef LocalSettingRecord As DataEntities.LocalSettingRecord) As CallResponse

        <OperationContract()>
        Function GetEntityLocalSettings(ByVal ClientInfo As ClientInfo, ByRef EntitySettings As EntitySettings) As CallResponse

        <OperationContract()>
        Function GetCustomerWeightFactor(ByRef CustomerAccountsWeightFactors As List(Of CustomerAccountWeightFactor)) As CallResponse

        <OperationContract()>
        Function GetRegisteredAccountsInformation(ByRef Accounts As List(Of RegisteredAccountRecord)) As CallResponse

        <OperationContract()>
        Function GetAccountsStockRanges(ByRef Accounts As List(Of RegisteredAccountRecord)) As CallResponse

        <OperationContract()>
        Function RegisterAccount(ByVal ClientInfo As ClientInfo, ByVal AccountNumber As String, ByVal AccountPin As String, ByVal Entity As String, ByRef RegisteredAccountRecord As RegisteredAccountRecord) As CallResponse

        ''' <summary>
        ''' Returns two lists at once, the schemes and their properties, through two ByRef
        ''' parameters.
        ''' </summary>
        <OperationContract()>
        Function GetSchemes(ByRef SchemeRecords As List(Of SchemeRecord), ByRef SchemesPropertiesRecords As List(Of SchemesPropertyRecord)) As CallResponse

        <OperationContract()>
        Function GetRegisteredAccountsSettings(ByVal ClientInfo As ClientInfo, ByRef Settings As List(Of RegisteredAccountSettingsRecord)) As CallResponse

        <OperationContract()>
        Function GetShieldBusinessAmountsRanges(ByVal ClientInfo As ClientInfo, ByRef ShieldBusinessAmountsRanges As ShieldBusinessAmountsRanges) As CallResponse

        <OperationContract()>
        Function GetAccountsShieldServices(ByVal ClientInfo As ClientInfo, ByRef AccountsShieldServices As List(Of AccountShieldServices)) As CallResponse

        ''' <summary>
        ''' UpdateDate goes in by value, and the rates come back in the ByRef list.
        ''' </summary>
        <OperationContract()>
        Function GetCurrenciesRates(ByVal ClientInfo As ClientInfo, ByVal UpdateDate As Date, ByRef CurrenciesRates As List(Of CurrencyRate)) As CallResponse

        <OperationContract()>
        Function GetCompaniesProductTypes(ByVal ClientInfo As ClientInfo, ByRef CompaniesProducts As List(Of CompanyProductType)) As CallResponse

        <OperationContract()>
        Function GetAutoManifestingAfterPrintingCustomerSetting(ByVal ClientInfo As ClientInfo, ByRef Value As Boolean) As CallResponse

        ''' <summary>
        ''' This call has no output parameter, so the count can only come back inside CallResponse;
        ''' it pairs with GetCitiesVariations for paging.
        ''' </summary>
        <OperationContract()>
        Function GetCitiesVariationsCount(ByVal ClientInfo As ClientInfo) As CallResponse

        ''' <summary>
        ''' Skip and Take page through the variations. For example, with Take 500 the pages start at
        ''' Skip 0, 500, 1000 and so on, up to the count from GetCitiesVariationsCount.
        ''' </summary>
        <OperationContract()>
        Function GetCitiesVariations(ByVal ClientInfo As ClientInfo, ByVal Skip As Integer, ByVal Take As Integer, ByRef CitiesVariations As List(Of CityVariation)) As CallResponse

        <OperationContract()>
        Function GetCountriesCodes(ByVal ClientInfo As ClientInfo, ByRef CountriesCodes As List(Of CountryCodeRecord)) As CallResponse

        <OperationContract()>
        Function GetCountriesShortCodeStatus(ByVal ClientInfo As ClientInfo, ByRef Countries As List(Of CountryRecord)) As CallResponse

        ''' <summary>
        ''' Like the destination variant, this call returns its currencies only through
        ''' CallResponse.
        ''' </summary>
        <OperationContract()>
        Function GetOriginAllowedCodCurrencies(ByVal ClientInfo As ClientInfo, ByVal Entity As String) As CallResponse

        <OperationContract()>
        Function GetDestinationAllowedCodCurrencies(ByVal ClientInfo As ClientInfo, ByVal Entity As String) As CallResponse
        <OperationContract()>
        Function GetProductTypesServices(ByVal ClientInfo As ClientInfo, ByRef ProductTypes As List(Of ProductRecord), ByRef ProductServices As List(Of ServiceRecord)) As CallResponse

        <OperationContract()>
        Function GetMaxStockRangeCustomerSetting(ByVal ClientInfo As ClientInfo, ByRef Value As Integer) As CallResponse

        <OperationContract()>
        Function GetShowHideReceiverPhonesCustomerSetting(ByVal ClientInfo As ClientInfo, ByRef Value As Boolean) As CallResponse

        ''' <summary>
        ''' The country codes go in by value, and the matching cities come back in the ByRef
        ''' collection.
        ''' </summary>
        <OperationContract()>
        Function GetNonServiceableCities(ByVal ClientInfo As ClientInfo, ByVal CountryCodeList As List(Of String), ByRef InvalidCitiesCollection As List(Of CollectionsInvalidCitiesRecord)) As CallResponse

        <OperationContract()>
        Function GetCODLimitSettings(ByVal ClientInfo As ClientInfo, ByRef Accounts As List(Of RegisteredAccountRecord)) As CallResponse

        ''' <summary>
        ''' The liability value is returned as a String, not a number.
        ''' </summary>
        <OperationContract()>
        Function GetLimitationOfLiabilityValue(ByVal ClientInfo As ClientInfo, ByVal Entity As String, ByVal ProductGroup As String, ByRef Value As String) As CallResponse

        ''' <summary>
        ''' Country and Entity are Optional; as with GetEORIValidationSetting, there is no ByRef
        ''' slot, so the result comes back in CallResponse.
        ''' </summary>
        <OperationContract()>
        Function GetEORICountries(ByVal ClientInfo As ClientInfo, Optional ByVal Country As String = "", Optional ByVal Entity As String = "") As CallResponse

        <OperationContract()>
        Function GetEORIValidationSetting(ByVal ClientInfo As ClientInfo, Optional ByVal Country As String = "", Optional ByVal Entity As String = "") As CallResponse
    End Interface
End Namespace
