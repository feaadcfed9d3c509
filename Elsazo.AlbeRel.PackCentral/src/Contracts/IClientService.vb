' Declares the main WCF contract for client work: registering customers and accounts, rating,
' waybill ranges and manifests, shipments, labels, tracking, pickups, settings, subscriptions and
' lookup searches. Most operations are request-reply. ByRef parameters are written back to the
' caller in the reply message, so several operations return data both through their result and
' through their arguments. The three one-way operations return nothing and report no service
' faults to the caller. Search-style operations share a SearchOptions argument plus optional
' paging values and a ByRef record count.
Imports Elsazo.Core.ServiceModel
Imports Elsazo.Core.ServiceModel.Web
Imports Elsazo.AlbeRel.PackCentral.BusinessEntities
Imports System.ServiceModel
Imports System.ServiceModel.Web


Namespace Contracts
    ''' <summary>
    ''' DataContractFormat selects the DataContractSerializer for this contract's messages, so
    ''' parameters and results are serialized by it rather than by XmlSerializer.
    ''' </summary>
    <DataContractFormat()>
    <ServiceContract()>
    Public Interface IClientService

        ' Cancel pickup request
        <OperationContract()>
        Sub CancelPickup(ByVal RegistrationGUID As Guid, ByVal CollectionGUID As Guid, ByVal Entity As String)

        <OperationContract()>
        Function ValidateClickToShipCustomer(ByVal RegistrationGUID As Guid) As Boolean

        <OperationContract()>
        Function GetByGuidAccountNumber(ByVal RegistrationGUID As Guid) As String

        ''' <summary>
        ''' Returns a Guid and also fills Entity, ValidationResult and TXResult. These come back to
        ''' the caller because ByRef parameters are carried in the WCF reply, and their incoming
        ''' values are sent to the service as well.
        ''' </summary>
        <OperationContract()>
        Function RegisterCustomer(AccountNumber As String, PINNumber As String, CountryCode As String,
                                  ByRef Entity As String,
                                  ByRef ValidationResult As String,
                                  ByRef TXResult As Boolean) As Guid

        ''' <summary>
        ''' ChargesInquiryDetails is ByRef, so changes the service makes to the record reach the
        ''' caller alongside the CallResponse.
        ''' </summary>
        <OperationContract()>
        Function CalculateHAWBCharges(ByRef ChargesInquiryDetails As PackRateCalculationRecord) As Elsazo.Core.CallResponse

        ''' <summary>
        ''' WCF needs a distinct operation name for each of the two CalculateRate overloads. These
        ''' Name values keep the contract loadable and are the names clients bind to on the wire, so
        ''' changing them breaks existing clients.
        ''' </summary>
        <OperationContract(Name:="CalculateRateUsingPackRateCalculationRecord")>
        Function CalculateRate(ByRef PackRateCalculationRecord As PackRateCalculationRecord) As Elsazo.Core.CallResponse

        ''' <summary>
        ''' Result is returned by reference as a Dictionary keyed by Double, so two entries with the
        ''' same Double key cannot both be present.
        ''' </summary>
        <OperationContract(Name:="CalculateRateUsingParameters")>
        Function CalculateRate(ByVal AccountNumber As String, ByVal AccountEntity As String,
                               ByVal OriginCity As String, ByVal OriginState As String, ByVal OriginZipCode As String, ByVal OriginCountryCode As String,
                               ByVal DestinationCity As String, ByVal DestinationState As String, ByVal DestinationZipCode As String, ByVal DestinationCountryCode As String,
                               ByVal ProductGroup As String, ByVal ProductType As String, ByVal ChargeCode As String,
                               ByVal PickupDate As Date, ByVal Weight As Double, ByVal WeightUnit As String, ByVal NumberOfPieces As Integer,
                               ByVal Services As String,
                               ByVal CODValue As Double, ByVal CODCurrency As String,
                               ByVal InsuranceValue As Double, ByVal InsuranceCurrency As String,
                               ByVal CollectValue As Double, ByVal CollectCurrency As String,
                               ByVal CustomsValue As Double, ByVal CustomsCurrency As String,
                               ByRef Result As Dictionary(Of Double, String)) As Elsazo.Core.CallResponse

        ''' <summary>
        ''' ServiceType and WaybillCount are Int16, so one request can ask for at most 32767
        ''' waybills. The range comes back as a single String.
        ''' </summary>
        <OperationContract()>
        Function GetWaybillRange(ByVal CustomerGUID As Guid, ByVal Entity As String, ByVal Product As String, ByVal ServiceType As Int16, ByVal WaybillCount As Int16) As String

        ''' <summary>
        ''' This is a request-reply Sub, so the caller waits for completion and receives service
        ''' faults. Commercial invoices travel as raw byte arrays and shipment items as lists, each
        ''' grouped under a String key.
        ''' </summary>
        <OperationContract()>
        Sub ManifestWaybills(ByVal Entity As String, ByVal Waybills As List(Of PackWaybillRecord),
                                 ByVal CommercialInvoices As Dictionary(Of String, Byte()), ByVal WaybillsItems As Dictionary(Of String, List(Of ShipmentItem)))

        ' Log Customer's pickup request
        <OperationContract()>
        Function LogPickupRequest(ByVal CustomerGUID As Guid, ByVal PickupRequest As PackPickupRecord, ByVal Waybills As List(Of PackWaybillRecord)) As Elsazo.Core.CallResponse

        ''' <summary>
        ''' Takes the same arguments as LogPickupRequest plus AccountEntity.
        ''' </summary>
        <OperationContract()>
        Function LogPickupRequestClientInfo(ByVal CustomerGUID As Guid, ByVal AccountEntity As String, ByVal PickupRequest As PackPickupRecord, ByVal Waybills As List(Of PackWaybillRecord)) As Elsazo.Core.CallResponse


        <OperationContract()>
        Function SubmitPickup(ByVal PickUpRecord As BusinessEntities.PickupRecord, ByVal AddPickupToPack As Boolean) As Elsazo.Core.CallResponse


        <OperationContract()>
        Sub RemoveAccount(ByVal CustGUID As Guid, ByVal AccountNumber As String, ByVal Entity As String)


        ''' <summary>
        ''' AddAccountRecord is ByRef, so the service's changes to it are the only result the caller
        ''' gets from this Sub.
        ''' </summary>
        <OperationContract()>
        Sub AddAccount(ByVal CustGUID As Guid, ByVal AccountNumber As String, ByVal AccountPin As String, ByVal Entity As String, ByRef AddAccountRecord As BusinessEntities.AddAccountRecord)

        <OperationContract()>
        Function GetPackRegistration(ByVal CustomerGUID As Guid) As PackRegistrationRecord


        <OperationContract()>
        Function CustomerExists(ByVal CustomerGUID As Guid) As Boolean


        ''' <summary>
        ''' The address book is returned as a raw byte array, whereas SendAddressBook sends a
        ''' PackClientAddressBookRecord one-way.
        ''' </summary>
        <OperationContract()>
        Function GetAddressBook(ByVal CustomerGUID As Guid, ByVal RestoreReference As Guid) As Byte()


        ''' <summary>
        ''' ComponentType is an Int32 rather than ComponentTypeEnum, so the contract does not
        ''' restrict it to that enum's values (3 to 8).
        ''' </summary>
        <OperationContract()>
        Function GetComponentRecord(ByVal CustomerGUID As Guid, ByVal Entity As String, ByVal ComponentType As Int32) As PackClientComponentRecord


        <OperationContract()>
        Function GetAppMinSupportedVersion(ByVal Entity As String, ByVal RegistrationGUID As Guid) As Integer


        ''' <summary>
        ''' LogClientInfo, SendAddressBook and UpdateRegistrationEmail are one-way. The call returns
        ''' once the message is sent, with no result and no service-side fault reported back.
        ''' </summary>
        <OperationContract(isoneway:=True)>
        Sub LogClientInfo(ByVal PackClientInfo As PackClientInfoLogRecord)

        <OperationContract(isoneway:=True)>
        Sub SendAddressBook(ByVal PackClientAddressBook As PackClientAddressBookRecord, ByVal RegGuid As Guid)

        <OperationContract(isoneway:=True)>
        Sub UpdateRegistrationEmail(ByVal RegistrationGUID As Guid, ByVal EmailAddress As String)


        ''' <summary>
        ''' ClientInfo and LabelInfo are sent once for the whole list of shipments, and one
        ''' ProcessedShipment list comes back.
        ''' </summary>
        <OperationContract()>
        Function CreateShipments(ByVal Shipments As List(Of Shipment), ByVal ClientInfo As BusinessEntities.ClientInfo, ByVal LabelInfo As LabelInfo) As List(Of ProcessedShipment)
        <OperationContract()>
        Function PrintLabel(ByVal ShipmentNumber As String, ByVal ProductGroup As String, ByVal OriginEntity As String, ByVal LabelInfo As LabelInfo) As ProcessedShipment

        <OperationContract()>
        Function TrackWaybills(ByVal Shipments As List(Of String), ByVal GetLastTrackingUpdateOnly As Boolean) As Dictionary(Of String, List(Of TrackingResult))


        ''' <summary>
        ''' PickupProductGroup takes PickupProductGroupEnum, whose members are EXP = 1 and FRT = 2.
        ''' </summary>
        <OperationContract()>
        Function CreatePickup(ByVal Pickup As Pickup, ByVal ClientInfo As ClientInfo, ByVal LabelInfo As LabelInfo, ByVal PickupProductGroup As Enums.PickupProductGroupEnum) As ProcessedPickup


        ''' <summary>
        ''' Unlike CancelPickup, this returns a list of strings. It identifies the caller through
        ''' ClientInfo instead of registration and collection Guids.
        ''' </summary>
        <OperationContract()>
        Function CancelPickupRequest(ByVal ClientInfo As ClientInfo, ByVal PickupGUID As Guid, ByVal Comments As String) As List(Of String)

        ''' <summary>
        ''' In these paged searches an omitted PageIndex or PageSize is Nothing, which for Integer
        ''' means 0. RecordsCount is ByRef and comes back to the caller in the reply. The optional
        ''' defaults apply only to VB callers of the interface, since each WCF message carries every
        ''' parameter.
        ''' </summary>
        <OperationContract()>
        Function GetCustomerSettings(ByVal SearchOptions As Elsazo.Core.SearchOptions,
           Optional ByVal PageIndex As Integer = Nothing,
           Optional ByVal PageSize As Integer = Nothing,
           Optional ByRef RecordsCount As Integer = Nothing) As System.Collections.Generic.List(Of PackCustomerSettingRecord)

        <OperationContract()>
        Function GetPackResgistrationProfiles(ByVal SearchOptions As Elsazo.Core.SearchOptions,
                     Optional ByVal PageIndex As Integer = Nothing,
                     Optional ByVal PageSize As Integer = Nothing,
                     Optional ByRef RecordsCount As Integer = Nothing) As System.Collections.Generic.List(Of PackRegistrationProfileRecord)

        <OperationContract()>
        Function GetShipmentByID(ByVal ID As Integer, ByVal ClientInfo As ClientInfo) As Shipment

        <OperationContract()>
        Sub DeleteShipmentByID(ByVal ID As Integer)

        ''' <summary>
        ''' Version defaults to 0 when a VB caller of the interface omits it.
        ''' </summary>
        <OperationContract()>
        Function GetComponentRecordForUpgrade(ByVal ComponentType As Integer, Optional Version As Integer = 0) As PackClientComponentRecord


        <OperationContract()>
        Function ValidateAddress(ByVal Address As BusinessEntities.Address) As BusinessEntities.ProcessedAddress

        ''' <summary>
        ''' Paging order here is PageIndex then PageSize, the reverse of the Search operations on
        ''' ICountryService, IPackEntityService and IWaybillsService, so positional callers must
        ''' check which contract they use.
        ''' </summary>
        <OperationContract()>
        Function SearchPackLists(ByVal SearchOptions As Elsazo.Core.SearchOptions, Optional ByVal PageIndex As Integer = Nothing, Optional ByVal PageSize As Integer = Nothing, Optional ByRef RecordsCount As Integer = Nothing) As List(Of PackListRecord)

        <OperationContract()>
        Function SearchProductGroups(ByVal SearchOptions As Elsazo.Core.SearchOptions, Optional ByVal PageIndex As Integer = Nothing, Optional ByVal PageSize As Integer = Nothing, Optional ByRef RecordsCount As Integer = Nothing) As List(Of ProductGroupRecord)

        <OperationContract()>
        Function SearchCurrencies(ByVal SearchOptions As Elsazo.Core.SearchOptions, Optional ByVal PageIndex As Integer = Nothing, Optional ByVal PageSize As Integer = Nothing, Optional ByRef RecordsCount As Integer = Nothing) As List(Of PackCurrencyRecord)

        <OperationContract()>
        Function GetPickupByID(ByVal ID As Integer, ByVal ClientInfo As ClientInfo) As Pickup

        <OperationContract()>
        Function ScheduleDelivery(ByVal Address As BusinessEntities.Address,
                                  ByVal ScheduledDelivery As BusinessEntities.ScheduledDelivery,
                                  ByVal ShipmentNumber As String,
                                  ByVal ConsigneePhone As String,
                                  ByVal ShipperNumber As String,
                                  ByVal ShipperReference As String,
                                  ByVal Reference1 As String,
                                  ByVal Reference2 As String,
                                  ByVal Reference3 As String,
                                  ByVal ProductGroup As String,
                                  ByVal Entity As String,
                                  ByVal ExecuteValidation As Boolean) As BusinessEntities.ScheduledDeliveryResponse

        ''' <summary>
        ''' Accounts is ByRef, so the list the service fills or replaces is returned to the caller
        ''' together with the CallResponse.
        ''' </summary>
        <OperationContract()>
        Function GetRegisteredAccountsInformation(ByRef Accounts As List(Of RegisteredAccountRecord)) As Elsazo.Core.CallResponse

        ''' <summary>
        ''' Takes the same arguments as AddAccount, but the ByRef result is a
        ''' RegisteredAccountRecord.
        ''' </summary>
        <OperationContract()>
        Sub RegisterAccount(ByVal CustGUID As Guid, ByVal AccountNumber As String, ByVal AccountPin As String, ByVal Entity As String, ByRef RegisteredAccountRecord As BusinessEntities.RegisteredAccountRecord)

        <OperationContract()>
        Function CalculateMultiRates(CalculateMultiRatesRequest As Requests.CalculateMultiRatesRequest) As Responses.CalculateMultiRatesResponse

        ''' <summary>
        ''' Takes the same request and returns the same response type as CalculateMultiRates.
        ''' </summary>
        <OperationContract()>
        Function CalculateMultiRatesWithTransitTime(CalculateMultiRatesRequest As Requests.CalculateMultiRatesRequest) As Responses.CalculateMultiRatesResponse

        <OperationContract()>
        Function GetCompaniesProducts() As List(Of CompanyProductType)

        ''' <summary>
        ''' Record is ByRef, so values the service sets on it come back in the reply.
        ''' </summary>
        <OperationContract()>
        Sub CreateRegistrationRecord(ByRef Record As PackRegistrationRecord)

        <OperationContract()>
        Function SearchCTSCustomizedServices(ByVal SearchOptions As Elsazo.Core.SearchOptions) As List(Of CTSCustomizedService)

        <OperationContract()>
        Sub CreateRegistration(UserRegistrationGuid As Guid, UserEmail As String)

        ''' <summary>
        ''' Works like CreateShipments but also takes CollectionGuid and PickupID to name the
        ''' existing pickup the shipments join.
        ''' </summary>
        <OperationContract()>
        Function AddShipmentsToExistingPickup(ByVal Shipments As List(Of Shipment), ByVal ClientInfo As BusinessEntities.ClientInfo, ByVal LabelInfo As LabelInfo, ByVal CollectionGuid As Guid, ByVal PickupID As Integer) As List(Of ProcessedShipment)
        <OperationContract()>
        Function GetPackReferences(ByVal SearchOptions As Elsazo.Core.SearchOptions) As List(Of PackReference)

        ''' <summary>
        ''' useDefaultSetting defaults to False for VB callers that omit it.
        ''' </summary>
        <OperationContract()>
        Function GetDotComSettingByIdAndKey(ByVal settingID As Integer, ByVal settingKey As String, Optional useDefaultSetting As Boolean = False) As DotCom_Setting

        <OperationContract()>
        Function GetSettingsById(ByVal settingID As Integer) As List(Of DotCom_Setting)

        <OperationContract()>
        Function SaveCustomerSubscription(ByVal CustomerSubscription As DotComCustomersSubscriptionsRecord) As DotComCustomersSubscriptionsRecord

        <OperationContract()>
        Function GetAllCustomerSubscriptions(ByVal customerID As System.Guid) As List(Of DotComCustomersSubscriptionsRecord)

        <OperationContract()>
        Function GetActiveCustomerSubscription(ByVal customerID As System.Guid) As DotComCustomersSubscriptionsRecord

        <OperationContract()>
        Function UpdateSubscription(ByVal CustomersSubscription As DotComCustomersSubscriptionsRecord) As Boolean

        ''' <summary>
        ''' SourceID defaults to 3 when a VB caller omits it.
        ''' </summary>
        <OperationContract()>
        Function GetAllPaymentMethod(ByVal CustomerGuid As Guid, Optional SourceID As Integer = 3) As List(Of WalletRecord)

    End Interface


End Namespace
