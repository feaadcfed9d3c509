' Declares the WCF service contract that exposes collection dispatch operations over JSON REST
' endpoints: searches, lookups by GUID or code, status changes, assignment, rescheduling,
' cancellation and links to air waybills. The search operations come in two shapes: older ones
' take SearchOptions with PageSize and PageIndex and hand the total back through a ByRef
' RecordCount, while newer ones take a SearchQuery plus ordering options and return a Task of a
' tuple pairing the records with an integer. Lookups mostly use WebGet with query-string values
' bound to parameters by name. Most change operations are POSTs that take one request object.
Imports System.ServiceModel
Imports System.ServiceModel.Web
Imports Elsazo.Core
Imports System.Threading.Tasks
Imports Elsazo.FMS.Routing.Contracts

Namespace Contracts
    ''' <summary>
    ''' The interface is the whole contract: a class implementing it must supply every operation.
    ''' Synchronous and Task-returning members can be mixed because WCF awaits a returned Task
    ''' before it writes the response.
    ''' </summary>
    <ServiceContract()>
    Public Interface ICollectionService

        ''' <summary>
        ''' With the Wrapped body style, each parameter is a member of the JSON request object, for
        ''' example {"SearchInput":{...},"PageSize":20,"PageIndex":0}. The ByRef RecordCount is also
        ''' written back, so the response looks like
        ''' {"GetCollectionSourcesResult":[...],"RecordCount":n}. The VB defaults of zero only apply
        ''' to in-process callers; for omitted JSON members the value comes from deserialization.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Wrapped,
                   UriTemplate:="GetCollectionSources",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Function GetCollectionSources(ByVal SearchInput As Core.SearchOptions, Optional ByVal PageSize As Integer = 0, Optional ByVal PageIndex As Integer = 0, Optional ByRef RecordCount As Integer = 0) As List(Of CollectionSourceRecord)

        ''' <summary>
        ''' Follows the same paged pattern as GetCollectionSources, so clients read the list and
        ''' RecordCount from the wrapped response object in the same way.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Wrapped,
                   UriTemplate:="GetDispatchers",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Function GetDispatchers(ByVal SearchInput As Core.SearchOptions, Optional ByVal PageSize As Integer = 0, Optional ByVal PageIndex As Integer = 0, Optional ByRef RecordCount As Integer = 0) As List(Of DispatcherRecord)

        ''' <summary>
        ''' Paged, filtered variant of the status list; compare GetAllCollectionStatuses, which
        ''' takes no filter and returns a Task.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Wrapped,
                   UriTemplate:="GetCollectionStatuses",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Function GetCollectionStatuses(ByVal SearchInput As Core.SearchOptions, Optional ByVal PageSize As Integer = 0,
                                             Optional ByVal PageIndex As Integer = 0,
                                             Optional ByRef RecordCount As Integer = 0) As List(Of CollectionStatusRecord)

        ''' <summary>
        ''' Has no parameters and no paging, so a GET with no query string returns the full list.
        ''' RequestFormat has no effect here because a GET carries no body.
        ''' </summary>
        <OperationContract()>
        <WebGet(BodyStyle:=WebMessageBodyStyle.Wrapped, UriTemplate:="GetAllCollectionStatuses",
                    RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json)>
        Function GetAllCollectionStatuses() As Task(Of List(Of CollectionStatusRecord))

        ''' <summary>
        ''' CollectionGUID is taken from the query string and converted to Guid by the endpoint. A
        ''' value that cannot be converted is rejected before the implementation runs.
        ''' </summary>
        <OperationContract()>
        <WebGet(BodyStyle:=WebMessageBodyStyle.Wrapped, UriTemplate:="GetCollectionByGUID?CollectionGUID={CollectionGUID}",
                    RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json)>
        Function GetCollectionByGUID(ByVal CollectionGUID As Guid) As CollectionRecord

        ''' <summary>
        ''' Uses the same GUID binding as GetCollectionByGUID but returns the CollectionDto shape
        ''' rather than CollectionRecord. Callers choose the operation by the type they need.
        ''' </summary>
        <OperationContract()>
        <WebGet(BodyStyle:=WebMessageBodyStyle.Wrapped, UriTemplate:="GetCollectionDetailsByGUID?CollectionGUID={CollectionGUID}",
                    RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json)>
        Function GetCollectionDetailsByGUID(ByVal CollectionGUID As Guid) As CollectionDto

        ''' <summary>
        ''' Both keys arrive as query-string values and are converted to Guid. The operation returns
        ''' no value, so the response has no payload.
        ''' </summary>
        <OperationContract()>
        <WebGet(BodyStyle:=WebMessageBodyStyle.Wrapped, UriTemplate:="DeleteCollectionVsAWB?CollectionGUID={CollectionGUID}&AWBGUID={AWBGUID}",
                    RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json)>
        Sub DeleteCollectionVsAWB(ByVal CollectionGUID As Guid, ByVal AWBGUID As Guid)

        ''' <summary>
        ''' Returns every matching address row for one collection GUID, with no paging parameters.
        ''' </summary>
        <OperationContract()>
        <WebGet(BodyStyle:=WebMessageBodyStyle.Wrapped, UriTemplate:="GetCollectionAddtionalAddressRecords?CollectionGUID={CollectionGUID}",
                    RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json)>
        Function GetCollectionAddtionalAddressRecords(ByVal CollectionGUID As Guid) As List(Of CollectionAddtionalAddressRecord)

        ''' <summary>
        ''' Uses the newer search shape: the body carries SearchQuery and orderByOptions (JSON
        ''' member names match the parameter names exactly) plus optional paging. The Task result is
        ''' a tuple of the record sequence and an integer.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Wrapped,
                   UriTemplate:="SearchDuplicateCollections",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Function SearchDuplicateCollections(ByVal SearchQuery As SearchQuery,
                                            ByVal orderByOptions As IEnumerable(Of OrderByOptions),
                                            Optional PageSize As Integer = 0, Optional PageIndex As Integer = 0) As Task(Of Tuple(Of IEnumerable(Of CollectionRecord), Integer))

        ''' <summary>
        ''' The Obsolete attribute only raises compile-time warnings for in-process callers. The
        ''' route remains mapped, so HTTP clients can still call it.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Wrapped,
                   UriTemplate:="ValidateDuplicateCollections",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        <Obsolete("This method is deprecated, use ValidateCollection instead.")>
        Function ValidateDuplicateCollections(ByVal validateDuplicateCollectionsRequest As ValidateDuplicateCollectionsRequest) As Task(Of CallResponse)

        ''' <summary>
        ''' Returns a generic CallResponse carrying a ValidateCollectionResponse, so callers get a
        ''' typed payload instead of the bare CallResponse that ValidateDuplicateCollections
        ''' returns.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Wrapped,
                   UriTemplate:="ValidateCollection",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Function ValidateCollection(ByVal validateCollectionRequest As ValidateCollectionRequest) As Task(Of CallResponse(Of ValidateCollectionResponse))

        ''' <summary>
        ''' Older search shape over CollectionRecord. SearchCollectionRecords returns the same
        ''' record type through the newer SearchQuery and tuple shape.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Wrapped,
                   UriTemplate:="SearchCollections",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Function SearchCollections(ByVal SearchInput As Core.SearchOptions,
                                             Optional ByVal PageSize As Integer = 0,
                                             Optional ByVal PageIndex As Integer = 0,
                                             Optional ByRef RecordCount As Integer = 0) As List(Of CollectionRecord)

        ''' <summary>
        ''' The request and response shapes match SearchDuplicateCollections; only the route and the
        ''' operation behind it differ.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Wrapped,
                   UriTemplate:="SearchCollectionRecords",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Function SearchCollectionRecords(ByVal SearchQuery As SearchQuery,
                                         ByVal orderByOptions As IEnumerable(Of OrderByOptions),
                                         Optional PageSize As Integer = 0, Optional PageIndex As Integer = 0) As Task(Of Tuple(Of IEnumerable(Of CollectionRecord), Integer))

        ''' <summary>
        ''' All ten parameters travel as members of one wrapped JSON object. ActionDate goes through
        ''' the WCF JSON DateTime format ("\/Date(ms)\/"), so clients must send that form.
        ''' BranchID's VB default of zero does not apply on the wire; there its value comes from the
        ''' message.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Wrapped,
                   UriTemplate:="InsertCollectionHistory",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Sub InsertCollectionHistory(ByVal CollectionGUID As Guid, ByVal PINumber As String, ByVal ReasonCode As String, ByVal ActionDate As DateTime,
                                    ByVal Entity As String, ByVal Source As Integer, ByVal Comments1 As String, ByVal Comments2 As String,
                                    ByVal UserID As String, Optional ByVal BranchID As Integer = 0)


        ''' <summary>
        ''' The JSON member is named CollectionRecord, after the parameter, so the body is
        ''' {"CollectionRecord":{...}}. No value is returned.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Wrapped,
                   UriTemplate:="Save",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Sub Save(ByVal CollectionRecord As CollectionRecord)


        ''' <summary>
        ''' Same paged pattern with ByRef RecordCount as the other SearchOptions-based searches,
        ''' here over PIReasonRecord.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Wrapped,
                   UriTemplate:="SearchPIReasons",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Function SearchPIReasons(ByVal SearchInput As Core.SearchOptions,
                                         Optional ByVal PageSize As Integer = 0,
                                         Optional ByVal PageIndex As Integer = 0,
                                         Optional ByRef RecordCount As Integer = 0) As List(Of PIReasonRecord)

        ''' <summary>
        ''' CollectionGuidList is a JSON array of GUID strings, so one call covers several
        ''' collections with the same reason, comments, user and CreateCase flag.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Wrapped,
                   UriTemplate:="CancelCollections",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Sub CancelCollections(ByVal Entity As String, ByVal CollectionGuidList As List(Of Guid),
                                         ByVal Reason As String, ByVal Comments As String,
                                         ByVal UserID As String, ByVal CreateCase As Boolean)
        ''' <summary>
        ''' Like CancelCollections, one set of dates and reason values applies to every GUID in the
        ''' list. PickupDate, ReadyTime and LatestTime each use the WCF JSON DateTime format.
        ''' AddtionalAddresses carries per-address reschedule data alongside the list.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Wrapped,
                   UriTemplate:="RescheduleCollections",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Sub RescheduleCollections(ByVal Entity As String, ByVal CollectionGuidList As List(Of Guid), ByVal PickupDate As DateTime,
                                  ByVal ReadyTime As DateTime, ByVal LatestTime As DateTime,
                                  ByVal Reason As String, ByVal Comments As String,
                                  ByVal UserID As String, ByVal CreateCase As Boolean,
                                  ByVal AddtionalAddresses As List(Of CollectionAdditionalAddressRescheduleInformationRecord))


        ''' <summary>
        ''' With the Bare body style, the request body is the UpdateCollectionStatusRequest JSON
        ''' itself, with no wrapper member. The CallResponse is returned as the top-level JSON
        ''' object. Bare allows only this single body parameter.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Bare,
                   UriTemplate:="UpdateCollectionStatus",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Function UpdateCollectionStatus(ByVal UpdateCollectionStatusRequest As UpdateCollectionStatusRequest) As CallResponse

        ''' <summary>
        ''' Paged SearchOptions search over collection-to-AWB rows; RecordCount returns through the
        ''' wrapped response as in the other searches of this shape.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Wrapped,
                   UriTemplate:="SearchCollectionsVsAWBs",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Function SearchCollectionsVsAWBs(ByVal SearchInput As Core.SearchOptions,
                                         Optional ByVal PageSize As Integer = 0,
                                         Optional ByVal PageIndex As Integer = 0,
                                         Optional ByRef RecordCount As Integer = 0) As List(Of CollectionVsAWBRecord)

        ''' <summary>
        ''' Despite its name, this operation is a POST. The shipment numbers travel in the body as a
        ''' JSON array under the member ShipmentNumber, rather than in the query string.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Wrapped,
                   UriTemplate:="GetLinkCollectionsToHAWBs",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Function GetLinkCollectionsToHAWBs(ByVal ShipmentNumber As List(Of String)) As List(Of CollectionDto)

        ''' <summary>
        ''' The body holds AWBGUIDs as an array and a single CollectionGUID, so every listed AWB is
        ''' linked to that one collection. No value is returned.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Wrapped,
                   UriTemplate:="LinkCollectionsToHAWBs",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Sub LinkCollectionsToHAWBs(ByVal AWBGUIDs As List(Of Guid), ByVal CollectionGUID As Guid)

        ''' <summary>
        ''' Paged SearchOptions search over CollectionCountryRecord, following the same ByRef
        ''' RecordCount convention.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Wrapped,
                   UriTemplate:="SearchCollectionCountries",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Function SearchCollectionCountries(ByVal SearchInput As Core.SearchOptions,
                                                     Optional ByVal PageSize As Integer = 0,
                                                     Optional ByVal PageIndex As Integer = 0,
                                                     Optional ByRef RecordCount As Integer = 0) As List(Of CollectionCountryRecord)

        ''' <summary>
        ''' All four values bind from the query string by name. DateFrom and DateTo are converted
        ''' from text by the endpoint's query-string converter, so they must be in a format it
        ''' accepts.
        ''' </summary>
        <OperationContract()>
        <WebGet(BodyStyle:=WebMessageBodyStyle.Wrapped, UriTemplate:="GetCustomerCollectionsCount?CustomerNumber={CustomerNumber}&DateFrom={DateFrom}&DateTo={DateTo}&PrdGroup={PrdGroup}",
                    RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json)>
        Function GetCustomerCollectionsCount(ByVal CustomerNumber As String, ByVal DateFrom As DateTime, ByVal DateTo As DateTime, Optional ByVal PrdGroup As String = "") As List(Of CustomerCollectionsInfoDto)

        ''' <summary>
        ''' Newer search shape over CollectionHistoryRecord; compare SearchCollectionHistoryDetails,
        ''' which takes SearchOptions instead.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Wrapped,
                   UriTemplate:="SearchCollectionHistory",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Function SearchCollectionHistory(ByVal SearchQuery As SearchQuery,
                                         ByVal orderByOptions As IEnumerable(Of OrderByOptions),
                                         Optional PageSize As Integer = 0, Optional PageIndex As Integer = 0) As Task(Of Tuple(Of IEnumerable(Of CollectionHistoryRecord), Integer))

        ''' <summary>
        ''' A GET whose result is a Task; both strings bind from the query string, and the single
        ''' CollectionCountryBusinessHour object comes back in the wrapped response.
        ''' </summary>
        <OperationContract()>
        <WebGet(BodyStyle:=WebMessageBodyStyle.Wrapped, UriTemplate:="GetCollectionsCountryBusinessHours?CountryCode={CountryCode}&Entity={Entity}",
        RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json)>
        Function GetCollectionsCountryBusinessHours(ByVal CountryCode As String, ByVal Entity As String) As Task(Of CollectionCountryBusinessHour)

        ''' <summary>
        ''' Takes the same parameters and returns the same type as GetCollectionsCountryTransitDays
        ''' below. Only the route differs: each UriTemplate maps to its own method.
        ''' </summary>
        <OperationContract()>
        <WebGet(BodyStyle:=WebMessageBodyStyle.Wrapped, UriTemplate:="CollectionsCountryTransitDays?CountryCode={CountryCode}&City={City}",
        RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json)>
        Function CollectionsCountryTransitDays(ByVal CountryCode As String, ByVal City As String) As Task(Of CollectionCountryTransitDay)

        ''' <summary>
        ''' Omitting ByVal does not change the parameters, since ByVal is the VB default. This route
        ''' and CollectionsCountryTransitDays accept identical query strings.
        ''' </summary>
        <OperationContract()>
        <WebGet(BodyStyle:=WebMessageBodyStyle.Wrapped, UriTemplate:="GetCollectionsCountryTransitDays?CountryCode={CountryCode}&City={City}",
                    RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json)>
        Function GetCollectionsCountryTransitDays(CountryCode As String, City As String) As Task(Of CollectionCountryTransitDay)

        ''' <summary>
        ''' WrappedRequest wraps only the request, and a GET has no body to wrap. The CIRShipmentDto
        ''' is therefore the top-level JSON response, not nested under a result member as in the
        ''' Wrapped GETs around it.
        ''' </summary>
        <OperationContract()>
        <WebGet(BodyStyle:=WebMessageBodyStyle.WrappedRequest, UriTemplate:="GetCollectionCIRShipmentByDummyAwb?DummyAwb={DummyAwb}",
                    RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json)>
        Function GetCollectionCIRShipmentByDummyAwb(ByVal DummyAwb As String) As Task(Of CIRShipmentDto)

        ''' <summary>
        ''' Looks up an account by customer number and entity, both from the query string, and
        ''' returns it as an SFAccount when the Task completes.
        ''' </summary>
        <OperationContract()>
        <WebGet(BodyStyle:=WebMessageBodyStyle.Wrapped, UriTemplate:="GetCollectionAccount?CustomerNumber={CustomerNumber}&Entity={Entity}",
                    RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json)>
        Function GetCollectionAccount(ByVal CustomerNumber As String, ByVal Entity As String) As Task(Of SFAccount)

        ''' <summary>
        ''' Returns a CallResponse envelope carrying a GetOrginalShipmentResult. Callers read the
        ''' typed result from that envelope.
        ''' </summary>
        <OperationContract()>
        <WebGet(BodyStyle:=WebMessageBodyStyle.Wrapped, UriTemplate:="GetOriginalShipmentLabel?DummyAWB={DummyAWB}&UserID={UserID}",
                    RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json)>
        Function GetOriginalShipmentLabel(ByVal DummyAWB As String, ByVal UserID As String) As Task(Of CallResponse(Of GetOrginalShipmentResult))

        ''' <summary>
        ''' Newer search shape over CollectionInvalidCityModel, with the same SearchQuery, ordering
        ''' and tuple result as the other searches of that kind.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Wrapped,
                   UriTemplate:="SearchCollectionInvalidCities",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Function SearchCollectionInvalidCities(ByVal SearchQuery As SearchQuery,
                                         ByVal orderByOptions As IEnumerable(Of OrderByOptions),
                                         Optional PageSize As Integer = 0, Optional PageIndex As Integer = 0) As Task(Of Tuple(Of IEnumerable(Of CollectionInvalidCityModel), Integer))


        ''' <summary>
        ''' Carries no WebGet or WebInvoke attribute. On a web HTTP endpoint it falls back to the
        ''' behaviour's default method and body style; other bindings see it as a plain operation.
        ''' </summary>
        <OperationContract()>
        Function GetScheduledCollectionsDetailRecord(ByVal ShipmentCollectionID As Integer) As ScheduledCollectionsDetailRecord

        ''' <summary>
        ''' Like GetScheduledCollectionsDetailRecord, it is keyed by an integer ShipmentCollectionID
        ''' rather than a GUID and has no explicit web mapping.
        ''' </summary>
        <OperationContract()>
        Function GetScheduledCollectionsScheduleRecord(ByVal ShipmentCollectionID As Integer) As ScheduledCollectionsScheduleRecord

        ''' <summary>
        ''' Third operation keyed by ShipmentCollectionID with no web attributes; it returns the
        ''' ScheduledCollectionRecord for that ID.
        ''' </summary>
        <OperationContract()>
        Function GetScheduledCollectionsRecord(ByVal ShipmentCollectionID As Integer) As ScheduledCollectionRecord

        ''' <summary>
        ''' Paged SearchOptions search over ShipmentRecord; it follows the same request members and
        ''' RecordCount response member as GetCollectionSources.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Wrapped,
                   UriTemplate:="SearchShipments",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Function SearchShipments(ByVal SearchInput As Core.SearchOptions,
                                             Optional ByVal PageSize As Integer = 0,
                                             Optional ByVal PageIndex As Integer = 0,
                                             Optional ByRef RecordCount As Integer = 0) As List(Of ShipmentRecord)

        ''' <summary>
        ''' Returns a list of CollectionDetailsDTO for one GUID, unlike GetCollectionDetailsByGUID,
        ''' which returns a single CollectionDto.
        ''' </summary>
        <OperationContract()>
        <WebGet(BodyStyle:=WebMessageBodyStyle.Wrapped, UriTemplate:="GetCollectionDetailsDataByGUID?CollectionGUID={CollectionGUID}",
                    RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json)>
        Function GetCollectionDetailsDataByGUID(ByVal CollectionGUID As Guid) As List(Of CollectionDetailsDTO)

        ''' <summary>
        ''' Bare body: the AssignCollectionRequest JSON is the whole POST body, and the CallResponse
        ''' is returned once the Task completes.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Bare,
                   UriTemplate:="AssignCollections",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Function AssignCollections(ByVal AssignCollectionRequest As AssignCollectionRequest) As Task(Of CallResponse)

        ''' <summary>
        ''' A parameterless GET returning the full type list synchronously, with no paging.
        ''' </summary>
        <OperationContract()>
        <WebGet(BodyStyle:=WebMessageBodyStyle.Wrapped,
                UriTemplate:="GetCollectionTypes",
                RequestFormat:=WebMessageFormat.Json,
                ResponseFormat:=WebMessageFormat.Json)>
        Function GetCollectionTypes() As List(Of CollectionTypeRecord)

        ''' <summary>
        ''' Same Bare request and response handling as AssignCollections, with a
        ''' TransferCollectionRequest as the entire body.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Bare,
                   UriTemplate:="TransferCollections",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Function TransferCollections(ByVal TransferCollectionRequest As TransferCollectionRequest) As Task(Of CallResponse)

        ''' <summary>
        ''' Paged SearchOptions search over EntityProduct, with RecordCount returned through the
        ''' wrapped response.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Wrapped,
                   UriTemplate:="SearchEntitiesProducts",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Function SearchEntitiesProducts(ByVal SearchInput As Core.SearchOptions,
                                             Optional ByVal PageSize As Integer = 0,
                                             Optional ByVal PageIndex As Integer = 0,
                                             Optional ByRef RecordCount As Integer = 0) As List(Of EntityProduct)
        ''' <summary>
        ''' Bare body, like AssignCollections and TransferCollections: the CompleteCollectionRequest
        ''' is the whole JSON body.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Bare,
                   UriTemplate:="CompleteCollections",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Function CompleteCollections(ByVal CompleteCollectionRequest As CompleteCollectionRequest) As Task(Of CallResponse)

        ''' <summary>
        ''' Unlike the Bare assign operation, this one is Wrapped. The body must nest the request
        ''' under its parameter name, as {"autoAssignCollectionRequest":{...}}; a bare object would
        ''' not bind.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Wrapped,
                   UriTemplate:="AutoAssignCollection",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Function AutoAssignCollection(ByVal autoAssignCollectionRequest As AutoAssignCollectionRequest) As Task(Of CallResponse)


        ''' <summary>
        ''' Mixes the two search shapes: it takes SearchOptions with paging like the older searches,
        ''' but has no ordering options or ByRef count. Instead it returns a Task of a tuple pairing
        ''' the detail records with an integer.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Wrapped,
                   UriTemplate:="SearchCollectionHistoryDetails",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Function SearchCollectionHistoryDetails(ByVal SearchInput As Core.SearchOptions,
                                          Optional ByVal PageSize As Integer = 0,
                                          Optional ByVal PageIndex As Integer = 0) As Task(Of Tuple(Of IEnumerable(Of CollectionHistoryDetail), Integer))


        ''' <summary>
        ''' Bare request and response; the CallResponse carries a Boolean payload rather than a
        ''' record.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Bare,
        UriTemplate:="UpdateCollectionPaidOnline",
        RequestFormat:=WebMessageFormat.Json,
        ResponseFormat:=WebMessageFormat.Json)>
        Function UpdateCollectionPaidOnline(ByVal UpdateCollectionPaidOnlineRequest As UpdateCollectionPaidOnlineRequest) As Task(Of CallResponse(Of Boolean))

        ''' <summary>
        ''' The DummyAWB query value selects the linkage rows, and the list comes back when the Task
        ''' completes.
        ''' </summary>
        <OperationContract()>
        <WebGet(BodyStyle:=WebMessageBodyStyle.Wrapped, UriTemplate:="GetShipmentsSpotCIRLinkeage?DummyAWB={DummyAWB}",
                    RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json)>
        Function GetShipmentsSpotCIRLinkeage(ByVal DummyAWB As String) As Task(Of List(Of ShipmentsSpotCIRLinkeageRecord))


        ''' <summary>
        ''' Bare with a list parameter: the POST body is a JSON array of
        ''' ShipmentsSpotCIRLinkeageRequest objects with no wrapper. The saved rows come back as a
        ''' list of records.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Bare,
                   UriTemplate:="SaveShipmentsSpotCIRLinkeage",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Function SaveShipmentsSpotCIRLinkeage(ByVal ShipmentsSpotCIRLinkeage As List(Of ShipmentsSpotCIRLinkeageRequest)) As Task(Of List(Of ShipmentsSpotCIRLinkeageRecord))

        ''' <summary>
        ''' The route is the UriTemplate literal, whose casing differs from the method name. Clients
        ''' must use the spelling in the template, and the body nests the request under
        ''' CollectionTypeDetailRequest.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Wrapped,
                   UriTemplate:="GetCollectionTypebyShipmentDetails",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Function GetCollectionTypeByShipmentDetails(ByVal CollectionTypeDetailRequest As CollectionTypeDetailRequest) As Task(Of CallResponse(Of CollectionTypeRecord))

        ''' <summary>
        ''' The query variable is CollectionGuid, matching this parameter's casing rather than the
        ''' CollectionGUID used by the other GUID lookups.
        ''' </summary>
        <OperationContract()>
        <WebGet(BodyStyle:=WebMessageBodyStyle.Wrapped, UriTemplate:="GetCollectionPackageTypeByCollectionGuid?CollectionGuid={CollectionGuid}",
            RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json)>
        Function GetCollectionPackageTypeByCollectionGuid(ByVal CollectionGuid As Guid) As Task(Of List(Of CollectionDetailsPackageTypeModel))


        ''' <summary>
        ''' Newer search shape over CollectionPIRecord, with SearchQuery, ordering, optional paging
        ''' and a tuple result.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Wrapped,
                   UriTemplate:="SearchCollectionPIRecords",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Function SearchCollectionPIRecords(ByVal SearchQuery As SearchQuery,
                                           ByVal orderByOptions As IEnumerable(Of OrderByOptions),
                                           Optional PageSize As Integer = 0, Optional PageIndex As Integer = 0) As Task(Of Tuple(Of IEnumerable(Of CollectionPIRecord), Integer))

        ''' <summary>
        ''' Takes a JSON array of GUIDs under HAWBGuids in a wrapped POST body and returns the
        ''' matching items as a list when the Task completes.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Wrapped,
                   UriTemplate:="GetHAWBItemsByGuid",
                   RequestFormat:=WebMessageFormat.Json,
                   ResponseFormat:=WebMessageFormat.Json)>
        Function GetHAWBItemsByGuid(ByVal HAWBGuids As List(Of Guid)) As Task(Of List(Of HAWBItem))

    End Interface
End Namespace
