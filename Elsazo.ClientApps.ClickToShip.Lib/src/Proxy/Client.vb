' Builds a WCF client for the IService_6_0 contract and passes each contract operation straight
' through to the base channel. Construction runs as a chain. The parameterless constructor makes
' its own DBMain. The DB constructor reads a SystemSettingRecord through
' SettingsService.GetSettings. The record constructor turns that record into a service URL and
' proxy options. The four-argument constructor builds the BasicHttpBinding and EndpointAddress
' that go to ClientBase. As each constructor in the chain returns, it assigns TLS 1.2 to the
' process-wide ServicePointManager. All transport tuning lives in the two shared Create Code
' helpers.
Imports System.ServiceModel
Imports Elsazo.ClientApps.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Contract
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Namespace Proxy

''' <summary>
''' Friend keeps the proxy inside this assembly. As a ClientBase, each instance owns one channel,
''' which WCF opens on the first operation call. Once that channel faults after a communication
''' error, later calls on the same instance fail, so a new Client has to be built instead.
''' </summary>
Friend Class Client
    Inherits System.ServiceModel.ClientBase(Of Elsazo.ClientApps.ClickToShip.Lib.Contract.IService_6_0)
    Implements Elsazo.ClientApps.ClickToShip.Lib.Contract.IService_6_0

    ''' <summary>
    ''' The DBMain created here is handed on with DisposeDB set to True, so it is released by the
    ''' next constructor and never escapes to the caller.
    ''' </summary>
    Public Sub New()
        'Retrieve needed settings from database
        Me.New(New ClicktoShip.DBs.DBMain(False), True)

        ' SecurityProtocol is static, so this replaces the protocol set for every later HTTP
        ' connection in the process, not just this client. On this path it is the fourth identical
        ' assignment, because each chained constructor sets it after its inner call returns.
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
    End Sub

    ''' <summary>
    ''' Settings come from SettingsService.GetSettings, not from DB. DB is disposed only when
    ''' DisposeDB is True, either after the whole chained construction has finished or when the
    ''' settings cannot be read or turned into a binding and address. Callers that
    ''' pass their own DB keep ownership unless they ask for disposal.
    ''' </summary>
    Public Sub New(DB As ClicktoShip.DBs.DBMain, Optional DisposeDB As Boolean = False)
        'Retrieve needed settings from database
        Me.New(GetSettingsReleasingDB(DB, DisposeDB))

        ' This runs only after the chained constructors and the ClientBase construction have all
        ' succeeded. It overwrites the protocol flags rather than adding to them, so any other
        ' enabled protocol is dropped.
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

        ' This is the success-path disposal. If GetSettingsReleasingDB throws, this line is never
        ' reached and DB was already disposed there, so the two disposals never both run.
        If DisposeDB Then
            DB.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' This is evaluated as the argument of Me.New because VB requires the chained constructor call
    ''' to be the first statement, so a Try cannot wrap it in the constructor body. It builds the
    ''' binding and address once and discards them, only so that bad settings throw here, where DB
    ''' can still be released. Example: a WebServerName that makes an invalid URI causes
    ''' CreateEndPointAddress to throw UriFormatException; DB is disposed when DisposeDB is True,
    ''' and the exception is rethrown.
    ''' </summary>
    Private Shared Function GetSettingsReleasingDB(DB As ClicktoShip.DBs.DBMain, DisposeDB As Boolean) As SystemSettingRecord
        Try
            ' If GetSettings returns Nothing, the next line throws NullReferenceException, and the
            ' Catch handles it like any other failure.
            Dim settings As SystemSettingRecord = SettingsService.GetSettings
            CreateBasicHttpBinding(settings.WebServerSecureConnection, settings.Use_DefaultProxy, settings.Proxy_ServerName)
            ' The scheme follows WebServerSecureConnection, matching the Transport security mode
            ' that CreateBasicHttpBinding picks. WebServerName is inserted verbatim, so it may
            ' carry a port. A value that already starts with a scheme would produce a doubled
            ' prefix.
            CreateEndPointAddress($"{If(settings.WebServerSecureConnection, "https://", "http://")}{settings.WebServerName}/packcentral/Service_6_0.svc")
            Return settings
        Catch
            If DisposeDB Then
                DB.Dispose()
            End If
            ' Throw without an argument rethrows the original exception with its stack trace
            ' intact.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' This builds the same URL string as GetSettingsReleasingDB. If the format changes, both
    ''' places must change together, or the pre-check validates an address other than the one
    ''' actually used.
    ''' </summary>
    Public Sub New(SystemSettingRecord As SystemSettingRecord)
        MyClass.New($"{If(SystemSettingRecord.WebServerSecureConnection, "https://", "http://")}{SystemSettingRecord.WebServerName}/packcentral/Service_6_0.svc",
            SystemSettingRecord.WebServerSecureConnection,
            SystemSettingRecord.Use_DefaultProxy,
            SystemSettingRecord.Proxy_ServerName)

        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
    End Sub

    ''' <summary>
    ''' UseDefaultProxy arrives as text and is converted with CBool. That accepts True/False text
    ''' and numeric strings; other text throws InvalidCastException before the base constructor
    ''' runs.
    ''' </summary>
    Public Sub New(ServiceUrl As String, SecureTransport As Boolean, UseDefaultProxy As String, ProxyUrl As String)
        ' Both helpers run before ClientBase receives their results, and neither is rebuilt later.
        ' Changing server or proxy therefore means constructing a new Client.
        MyBase.New(CreateBasicHttpBinding(SecureTransport, CBool(UseDefaultProxy), ProxyUrl), CreateEndPointAddress(ServiceUrl))

        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
    End Sub

#Region "Create Code"
    ''' <summary>
    ''' This produces the only binding the proxy uses. Transport security with SecureTransport True
    ''' requires an https address, and None goes with plain http. If the flag and the URL scheme
    ''' disagree, WCF rejects the address.
    ''' </summary>
    Public Shared Shadows Function CreateBasicHttpBinding(SecureTransport As Boolean, UseDefaultProxy As Boolean, ProxyUrl As String) As System.ServiceModel.BasicHttpBinding
        Dim binding As System.ServiceModel.BasicHttpBinding = New System.ServiceModel.BasicHttpBinding
        binding.Security.Mode = If(SecureTransport, System.ServiceModel.BasicHttpSecurityMode.Transport, System.ServiceModel.BasicHttpSecurityMode.None)
        binding.Security.Transport.ProxyCredentialType = System.ServiceModel.HttpProxyCredentialType.Basic
        ' The 100000000 bytes (about 95 MiB) applies to replies received by this client. A larger
        ' reply, such as a big zipped address book, fails with a quota error.
        binding.MaxReceivedMessageSize = 100000000
        ' On the client, SendTimeout bounds a whole request-reply call. It is raised from its
        ' one-minute default, so a call may run up to ten minutes before timing out.
        binding.SendTimeout = TimeSpan.FromMinutes(10)
        binding.ReceiveTimeout = TimeSpan.FromMinutes(10)
        ' Max lifts the XML reader limits on array length, string length and depth. Those limits
        ' would otherwise reject large Byte() and list payloads even below the message size cap.
        binding.ReaderQuotas = System.Xml.XmlDictionaryReaderQuotas.Max

        ' With the default proxy, the method returns early. It keeps Basic proxy credentials and
        ' ignores ProxyUrl completely.
        If UseDefaultProxy Then
            binding.UseDefaultWebProxy = True
            Return binding
        End If

        'Default value for >binding.UseDefaultWebProxy< is True, so need to set this to False explicatily to use another proxy
        binding.UseDefaultWebProxy = False

        ' When ProxyUrl is null or empty and the default proxy is off, requests go directly to the
        ' server. New Uri throws UriFormatException for a relative or malformed ProxyUrl.
        If Not String.IsNullOrEmpty(ProxyUrl) Then
            binding.ProxyAddress = New Uri(ProxyUrl)
            ' This overrides the Basic type set at the top. An explicit proxy therefore
            ' authenticates with Windows credentials, while the default proxy keeps Basic.
            binding.Security.Transport.ProxyCredentialType = System.ServiceModel.HttpProxyCredentialType.Windows
        End If
        Return binding
    End Function

    ''' <summary>
    ''' Url must be an absolute URI, or New Uri throws UriFormatException. The pre-check in
    ''' GetSettingsReleasingDB relies on that to fail early.
    ''' </summary>
    Public Shared Shadows Function CreateEndPointAddress(Url As String) As System.ServiceModel.EndpointAddress
        Return New System.ServiceModel.EndpointAddress(New Uri(Url))
    End Function
#End Region

#Region "Service Operations"
    ''' <summary>
    ''' Each operation in this region forwards its arguments unchanged to MyBase.Channel and returns
    ''' the channel's result as is. The variable behind a ByRef parameter is replaced by the value
    ''' from the reply, not filled in place. Transport errors and service faults reach the caller as
    ''' exceptions, while CallResponse carries only what the service returned.
    ''' </summary>
    Public Function AddAccount(ClientInfo As ClientInfo, AccountNumber As String, AccountPin As String, Entity As String, ByRef AddAccountRecord As AddAccountRecord) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.AddAccount
        Return MyBase.Channel.AddAccount(ClientInfo, AccountNumber, AccountPin, Entity, AddAccountRecord)
    End Function

    Public Function SubmitPickupRequest(ClientInfo As ClientInfo, ByRef PickupRecord As PickupRecord, VehicleType As String, WaybillRecords As List(Of WaybillRecord)) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.SubmitPickupRequest
        Return MyBase.Channel.SubmitPickupRequest(ClientInfo, PickupRecord, VehicleType, WaybillRecords)
    End Function

    Public Function LogPickupRequest(ClientInfo As ClientInfo, ByRef PickupRecord As PickupRecord, WaybillRecords As List(Of WaybillRecord)) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.LogPickupRequest
        Return MyBase.Channel.LogPickupRequest(ClientInfo, PickupRecord, WaybillRecords)
    End Function

    Public Function RegisterCustomer(ByRef ClientInfo As ClientInfo, AccountNumber As String, PINNumber As String, CountryCode As String, ByRef Entity As String) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.RegisterCustomer
        Return MyBase.Channel.RegisterCustomer(ClientInfo, AccountNumber, PINNumber, CountryCode, Entity)
    End Function

    Public Function GetWaybillRange(ClientInfo As ClientInfo, WaybillCount As Short, ByRef WaybillRangeRecord As WaybillRangeRecord) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetWaybillRange
        Return MyBase.Channel.GetWaybillRange(ClientInfo, WaybillCount, WaybillRangeRecord)
    End Function

    Public Function TrackWaybill(ClientInfo As ClientInfo, TrackRequestRecord As TrackRequestRecord, ByRef TrackResponseRecords As List(Of TrackResponseRecord)) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.TrackWaybill
        Return MyBase.Channel.TrackWaybill(ClientInfo, TrackRequestRecord, TrackResponseRecords)
    End Function

    ''' <summary>
    ''' Sub operations return no CallResponse, so the only failure signal the caller gets is an
    ''' exception from the channel.
    ''' </summary>
    Public Sub ManifestWaybills(ClientInfo As ClientInfo, Manifest As ManifestRecord, Waybills As List(Of WaybillRecord)) Implements Contract.IService_6_0.ManifestWaybills
        MyBase.Channel.ManifestWaybills(ClientInfo, Manifest, Waybills)
    End Sub
    ''' <summary>
    ''' All invoice byte arrays travel in a single request message. The 100000000-byte limit in
    ''' CreateBasicHttpBinding covers replies, not this upload, whose cap is set on the receiving
    ''' side.
    ''' </summary>
    Public Sub ManifestWaybillsWithCommercialInvoices(ClientInfo As ClientInfo, Manifest As ManifestRecord, Waybills As List(Of WaybillRecord), CommercialInvoices As Dictionary(Of String, Byte())) Implements Contract.IService_6_0.ManifestWaybillsWithCommercialInvoices
        MyBase.Channel.ManifestWaybillsWithCommercialInvoices(ClientInfo, Manifest, Waybills, CommercialInvoices)
    End Sub
    Public Sub ManifestWaybillsWithCommercialInvoicesAndItems(ClientInfo As ClientInfo, Manifest As ManifestRecord, Waybills As List(Of WaybillRecord), CommercialInvoices As Dictionary(Of String, Byte()), WaybillItems As Dictionary(Of String, List(Of WaybillItemRecord))) Implements Contract.IService_6_0.ManifestWaybillsWithCommercialInvoicesAndItems
        MyBase.Channel.ManifestWaybillsWithCommercialInvoicesAndItems(ClientInfo, Manifest, Waybills, CommercialInvoices, WaybillItems)
    End Sub

    Public Sub CancelPickup(ClientInfo As ClientInfo, PickupRecord As PickupRecord) Implements Contract.IService_6_0.CancelPickup
        MyBase.Channel.CancelPickup(ClientInfo, PickupRecord)
    End Sub

    Public Sub RemoveAccount(ClientInfo As ClientInfo, AccountNumber As String) Implements Contract.IService_6_0.RemoveAccount
        MyBase.Channel.RemoveAccount(ClientInfo, AccountNumber)
    End Sub

    Public Sub LogException(ClientInfo As ClientInfo, Message As String) Implements Contract.IService_6_0.LogException
        MyBase.Channel.LogException(ClientInfo, Message)
    End Sub

    Public Sub DeleteAddressBook(ClientInfo As ClientInfo) Implements Contract.IService_6_0.DeleteAddressBook
        MyBase.Channel.DeleteAddressBook(ClientInfo)
    End Sub

    ''' <summary>
    ''' The zipped database arrives in one reply, so it must fit under the 100000000-byte
    ''' MaxReceivedMessageSize. ReaderQuotas.Max keeps the array length quota from being the tighter
    ''' limit.
    ''' </summary>
    Public Function GetAddressBook(ClientInfo As ClientInfo, RestoreReference As Guid, ByRef ZippedAddressBookDatabase() As Byte) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetAddressBook
        Return MyBase.Channel.GetAddressBook(ClientInfo, RestoreReference, ZippedAddressBookDatabase)
    End Function

    Public Function GetNews(ClientInfo As ClientInfo, ByRef NewsRecords As List(Of NewsRecord)) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetNews
        Return MyBase.Channel.GetNews(ClientInfo, NewsRecords)
    End Function

    Public Function IsAddressBookAvailable(ClientInfo As ClientInfo, ByRef AddressBookAvailable As Boolean, ByRef SavedAddressBookDate As Date?) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.IsAddressBookAvailable
        Return MyBase.Channel.IsAddressBookAvailable(ClientInfo, AddressBookAvailable, SavedAddressBookDate)
    End Function

    ''' <summary>
    ''' This upload sends the whole zipped database in one message, and its ten-minute SendTimeout
    ''' comes from the shared binding.
    ''' </summary>
    Public Sub SendAddressBook(ClientInfo As ClientInfo, ZippedAddressBookDatabase() As Byte) Implements Contract.IService_6_0.SendAddressBook
        MyBase.Channel.SendAddressBook(ClientInfo, ZippedAddressBookDatabase)
    End Sub

    Public Function TestConnectivity(ClientInfo As ClientInfo, ByRef Result As Boolean) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.TestConnectivity
        Return MyBase.Channel.TestConnectivity(ClientInfo, Result)
    End Function
    Public Function CalculateRate(ClientInfo As ClientInfo, ByRef CalculateRateRecord As RateCalculationRecord) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.CalculateRate
        Return MyBase.Channel.CalculateRate(ClientInfo, CalculateRateRecord)
    End Function
    Public Sub UpdateRegistrationEmail(ClientInfo As ClientInfo, EmailAddress As String) Implements Contract.IService_6_0.UpdateRegistrationEmail
        MyBase.Channel.UpdateRegistrationEmail(ClientInfo, EmailAddress)
    End Sub
    Public Function GetProductTypesServices(ClientInfo As ClientInfo, ByRef ProductTypes As List(Of ProductRecord), ByRef ProductServices As List(Of ServiceRecord)) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetProductTypesServices
        Return MyBase.Channel.GetProductTypesServices(ClientInfo, ProductTypes, ProductServices)
    End Function
    Public Function GetRoadFrieghtSettings(ClientInfo As ClientInfo, ByRef RoadFreightSettings As List(Of RoadFreightSettingRecord)) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetRoadFrieghtSettings
        Return MyBase.Channel.GetRoadFrieghtSettings(ClientInfo, RoadFreightSettings)
    End Function

    Public Function CheckForUpdates(ClientInfo As ClientInfo, ByRef UpgradeTaskRecords As List(Of ClicktoShip.DBs.DataEntities.UpgradeTaskRecord)) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.CheckForUpdates
        Return MyBase.Channel.CheckForUpdates(ClientInfo, UpgradeTaskRecords)
    End Function

    Public Function GetLocalSettings(ClientInfo As ClientInfo, ByRef LocalSettingRecord As LocalSettingRecord) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetLocalSettings
        Return MyBase.Channel.GetLocalSettings(ClientInfo, LocalSettingRecord)
    End Function
    ''' <summary>
    ''' A Function declared without an access modifier is Public in a VB class, so this is callable
    ''' exactly like its Public neighbours.
    ''' </summary>
    Function GetEntityLocalSettings(ClientInfo As ClientInfo, ByRef EntitySettings As EntitySettings) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetEntityLocalSettings
        Return MyBase.Channel.GetEntityLocalSettings(ClientInfo, EntitySettings)
    End Function
    ''' <summary>
    ''' This operation and several after it take no ClientInfo, and the proxy adds none of its own
    ''' before forwarding.
    ''' </summary>
    Public Function GetCustomerWeightFactor(ByRef CustomerAccountsWeightFactors As List(Of CustomerAccountWeightFactor)) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetCustomerWeightFactor
        Return MyBase.Channel.GetCustomerWeightFactor(CustomerAccountsWeightFactors)
    End Function

    Public Function GetRegisteredAccountsInformation(ByRef Accounts As List(Of RegisteredAccountRecord)) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetRegisteredAccountsInformation
        Return MyBase.Channel.GetRegisteredAccountsInformation(Accounts)
    End Function
    Public Function GetAccountsStockRanges(ByRef Accounts As List(Of RegisteredAccountRecord)) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetAccountsStockRanges
        Return MyBase.Channel.GetAccountsStockRanges(Accounts)
    End Function

    Public Function RegisterAccount(ClientInfo As ClientInfo, AccountNumber As String, AccountPin As String, Entity As String, ByRef RegisteredAccountRecord As RegisteredAccountRecord) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.RegisterAccount
        Return MyBase.Channel.RegisterAccount(ClientInfo, AccountNumber, AccountPin, Entity, RegisteredAccountRecord)
    End Function
    Public Function GetSchemes(ByRef SchemeRecords As List(Of SchemeRecord), ByRef SchemesPropertiesRecords As List(Of SchemesPropertyRecord)) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetSchemes
        Return MyBase.Channel.GetSchemes(SchemeRecords, SchemesPropertiesRecords)
    End Function

    Public Function CalculateRateNew(ClientInfo As ClientInfo, ByRef RateCalculateRecord As RateCalculateRecord) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.CalculateRateNew
        Return MyBase.Channel.CalculateRateNew(ClientInfo, RateCalculateRecord)
    End Function
    Public Function GetRegisteredAccountsSettings(ClientInfo As ClientInfo, ByRef Settings As List(Of RegisteredAccountSettingsRecord)) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetRegisteredAccountsSettings
        Return MyBase.Channel.GetRegisteredAccountsSettings(ClientInfo, Settings)
    End Function
    Public Function GetShieldBusinessAmountsRanges(ClientInfo As ClientInfo, ByRef ShieldBusinessAmountsRanges As ShieldBusinessAmountsRanges) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetShieldBusinessAmountsRanges
        Return MyBase.Channel.GetShieldBusinessAmountsRanges(ClientInfo, ShieldBusinessAmountsRanges)
    End Function

    Public Function GetAccountsShieldServices(ClientInfo As ClientInfo, ByRef AccountsShieldServices As List(Of AccountShieldServices)) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetAccountsShieldServices
        Return MyBase.Channel.GetAccountsShieldServices(ClientInfo, AccountsShieldServices)
    End Function
    Public Function GetCurrenciesRates(ClientInfo As ClientInfo, UpdateDate As Date, ByRef CurrenciesRates As List(Of CurrencyRate)) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetCurrenciesRates
        Return MyBase.Channel.GetCurrenciesRates(ClientInfo, UpdateDate, CurrenciesRates)
    End Function

    Public Function GetCompaniesProductTypes(ClientInfo As ClientInfo, ByRef CompaniesProducts As List(Of CompanyProductType)) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetCompaniesProductTypes
        Return MyBase.Channel.GetCompaniesProductTypes(ClientInfo, CompaniesProducts)
    End Function

    Public Function GetAutoManifestingAfterPrintingCustomerSetting(ClientInfo As ClientInfo, ByRef Value As Boolean) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetAutoManifestingAfterPrintingCustomerSetting
        Return MyBase.Channel.GetAutoManifestingAfterPrintingCustomerSetting(ClientInfo, Value)
    End Function
    Public Function GetCitiesVariationsCount(ClientInfo As ClientInfo) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetCitiesVariationsCount
        Return MyBase.Channel.GetCitiesVariationsCount(ClientInfo)
    End Function
    ''' <summary>
    ''' Skip and Take are forwarded unchanged; the proxy neither validates nor splits the requested
    ''' range.
    ''' </summary>
    Public Function GetCitiesVariations(ClientInfo As ClientInfo, Skip As Integer, Take As Integer, ByRef CitiesVariations As List(Of CityVariation)) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetCitiesVariations
        Return MyBase.Channel.GetCitiesVariations(ClientInfo, Skip, Take, CitiesVariations)
    End Function
    Public Function GetCountriesCodes(ClientInfo As ClientInfo, ByRef CountriesCodes As List(Of CountryCodeRecord)) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetCountriesCodes
        Return MyBase.Channel.GetCountriesCodes(ClientInfo, CountriesCodes)
    End Function
    Public Function GetOriginAllowedCodCurrencies(ClientInfo As ClientInfo, Entity As String) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetOriginAllowedCodCurrencies
        Return MyBase.Channel.GetOriginAllowedCodCurrencies(ClientInfo, Entity)
    End Function
    Public Function GetDestinationAllowedCodCurrencies(ClientInfo As ClientInfo, Entity As String) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetDestinationAllowedCodCurrencies
        Return MyBase.Channel.GetDestinationAllowedCodCurrencies(ClientInfo, Entity)
    End Function

    Public Function GetMaxStockRangeCustomerSetting(ClientInfo As ClientInfo, ByRef Value As Integer) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetMaxStockRangeCustomerSetting
        Return MyBase.Channel.GetMaxStockRangeCustomerSetting(ClientInfo, Value)
    End Function

    Public Function GetShowHideReceiverPhonesCustomerSetting(ClientInfo As ClientInfo, ByRef Value As Boolean) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetShowHideReceiverPhonesCustomerSetting
        Return MyBase.Channel.GetShowHideReceiverPhonesCustomerSetting(ClientInfo, Value)
    End Function


    Public Function GetNonServiceableCities(ClientInfo As ClientInfo, CountryCodeList As List(Of String), ByRef InvalidCitiesCollection As List(Of CollectionsInvalidCitiesRecord)) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetNonServiceableCities
        Return MyBase.Channel.GetNonServiceableCities(ClientInfo, CountryCodeList, InvalidCitiesCollection)
    End Function


    ''' <summary>
    ''' Also implicitly Public, as is GetLimitationOfLiabilityValue below.
    ''' </summary>
    Function GetCODLimitSettings(ClientInfo As ClientInfo, ByRef Accounts As List(Of RegisteredAccountRecord)) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetCODLimitSettings
        Return MyBase.Channel.GetCODLimitSettings(ClientInfo, Accounts)
    End Function
    Function GetLimitationOfLiabilityValue(ClientInfo As ClientInfo, Entity As String, ProductGroup As String, ByRef Value As String) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetLimitationOfLiabilityValue
        Return MyBase.Channel.GetLimitationOfLiabilityValue(ClientInfo, Entity, ProductGroup, Value)
    End Function

    ''' <summary>
    ''' VB resolves Optional defaults from the declaration the caller compiles against. These
    ''' defaults therefore apply to calls made through Client, while calls through IService_6_0 use
    ''' the defaults declared on the interface.
    ''' </summary>
    Public Function GetEORICountries(ClientInfo As ClientInfo, Optional Country As String = "", Optional Entity As String = "") As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetEORICountries
        Return MyBase.Channel.GetEORICountries(ClientInfo, Country, Entity)
    End Function

    ''' <summary>
    ''' Under the same rule as GetEORICountries, omitted Country and Entity arguments are sent as
    ''' empty strings, not Nothing.
    ''' </summary>
    Public Function GetEORIValidationSetting(ClientInfo As ClientInfo, Optional Country As String = "", Optional Entity As String = "") As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetEORIValidationSetting
        Return MyBase.Channel.GetEORIValidationSetting(ClientInfo, Country, Entity)
    End Function

    ''' <summary>
    ''' Countries is ByRef, so the caller's variable ends up pointing at the list deserialized from
    ''' the reply.
    ''' </summary>
    Public Function GetCountriesShortCodeStatus(ClientInfo As ClientInfo, ByRef Countries As List(Of CountryRecord)) As Framework.Common.Contracts.CallResponse Implements Contract.IService_6_0.GetCountriesShortCodeStatus
        Return MyBase.Channel.GetCountriesShortCodeStatus(ClientInfo, Countries)
    End Function
#End Region

End Class

End Namespace
