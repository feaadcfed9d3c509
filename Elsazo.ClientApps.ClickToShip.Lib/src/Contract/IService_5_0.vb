' WCF contract the client calls for tracking, customer registration, waybill ranges, manifests,
' pickups, updates, news, address-book backup, rates and product settings. Every operation takes
' the caller's ClientInfo first. Request-reply operations return a CallResponse and send results
' back through ByRef parameters, which WCF carries in both the request and the reply. One-way
' operations return nothing, so the caller learns neither success nor failure from them.
Imports System.ServiceModel
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts

Namespace Contract
<ServiceContract()>
Public Interface IService_5_0
    <OperationContract()>
    Function TrackWaybill(ClientInfo As BusinessEntities.ClientInfo, TrackRequestRecord As TrackRequestRecord, ByRef TrackResponseRecords As List(Of TrackResponseRecord)) As CallResponse
    <OperationContract()>
    Function RegisterCustomer(ByRef ClientInfo As BusinessEntities.ClientInfo, AccountNumber As String, PINNumber As String, CountryCode As String, ByRef Entity As String) As CallResponse
    ''' <summary>
    ''' WaybillCount states how many waybills are asked for; the granted range comes back in
    ''' WaybillRangeRecord.
    ''' </summary>
    <OperationContract()>
    Function GetWaybillRange(ClientInfo As BusinessEntities.ClientInfo, WaybillCount As Short, ByRef WaybillRangeRecord As WaybillRangeRecord) As CallResponse
    ''' <summary>
    ''' Being one-way, the call returns as soon as the message is sent, with no result or fault from
    ''' the service.
    ''' </summary>
    <OperationContract(IsOneWay:=True)>
    Sub ManifestWaybills(ClientInfo As BusinessEntities.ClientInfo, ManifestRecord As ManifestRecord, WaybillRecords As List(Of WaybillRecord))
    ''' <summary>
    ''' Commercial invoices travel as raw bytes keyed by string.
    ''' </summary>
    <OperationContract(IsOneWay:=True)>
    Sub ManifestWaybillsWithCommercialInvoices(ClientInfo As BusinessEntities.ClientInfo, ManifestRecord As ManifestRecord, WaybillRecords As List(Of WaybillRecord), CommercialInvoices As Dictionary(Of String, Byte()))
    <OperationContract()>
    Function LogPickupRequest(ClientInfo As BusinessEntities.ClientInfo, ByRef PickupRequestRecord As PickupRecord, WaybillRecords As List(Of WaybillRecord)) As CallResponse
    <OperationContract()>
    Function CheckForUpdates(ClientInfo As BusinessEntities.ClientInfo, ByRef UpgradeTaskRecords As List(Of UpgradeTaskRecord)) As CallResponse
    <OperationContract(IsOneWay:=True)>
    Sub RemoveAccount(ClientInfo As BusinessEntities.ClientInfo, AccountNumber As String)
    ''' <summary>
    ''' Account details go in by value; the outcome comes back in AddAccountRecord.
    ''' </summary>
    <OperationContract()>
    Function AddAccount(ClientInfo As BusinessEntities.ClientInfo, AccountNumber As String, AccountPin As String, Entity As String, ByRef AddAccountRecord As AddAccountRecord) As CallResponse
    <OperationContract(IsOneWay:=True)>
    Sub CancelPickup(ClientInfo As BusinessEntities.ClientInfo, PickupRecord As PickupRecord)
    <OperationContract(IsOneWay:=True)>
    Sub LogException(ClientInfo As BusinessEntities.ClientInfo, Message As String)
    <OperationContract()>
    Function GetNews(ClientInfo As BusinessEntities.ClientInfo, ByRef NewsRecords As List(Of NewsRecord)) As CallResponse
    <OperationContract()>
    Function TestConnectivity(ClientInfo As BusinessEntities.ClientInfo, ByRef Result As Boolean) As CallResponse
    <OperationContract(IsOneWay:=True)>
    Sub SendAddressBook(ClientInfo As BusinessEntities.ClientInfo, ZippedAddressBookDatabase As Byte())
    <OperationContract(IsOneWay:=True)>
    Sub DeleteAddressBook(ClientInfo As BusinessEntities.ClientInfo)
    <OperationContract()>
    Function GetAddressBook(ClientInfo As BusinessEntities.ClientInfo, RestoreReference As Guid, ByRef ZippedAddressBookDatabase As Byte()) As CallResponse
    ''' <summary>
    ''' The saved date is nullable, so the reply may carry no date.
    ''' </summary>
    <OperationContract()>
    Function IsAddressBookAvailable(ClientInfo As BusinessEntities.ClientInfo, ByRef AddressBookAvailable As Boolean, ByRef SavedAddressBookDate As Date?) As CallResponse
    ''' <summary>
    ''' The same record carries the rate inputs in and the calculated result back.
    ''' </summary>
    <OperationContract()>
    Function CalculateRate(ClientInfo As ClientInfo, ByRef CalculateRateRecord As RateCalculationRecord) As CallResponse
    <OperationContract(IsOneWay:=True)>
    Sub UpdateRegistrationEmail(ClientInfo As ClientInfo, EmailAddress As String)
    <OperationContract()>
    Function GetProductTypesServices(ClientInfo As ClientInfo, ByRef ProductTypes As List(Of ProductRecord), ByRef ProductServices As List(Of ServiceRecord)) As CallResponse
    <OperationContract()>
    Function GetRoadFrieghtSettings(ClientInfo As ClientInfo, ByRef RoadFreightSettings As List(Of RoadFreightSettingRecord)) As CallResponse
End Interface
End Namespace
