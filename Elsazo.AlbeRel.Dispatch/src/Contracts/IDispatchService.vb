' Declares the web-facing WCF contract for the dispatch module: operations for dispatchers, their
' routes and identifiers, categories, export, history and collection keywords, plus a separate
' settings contract. Every operation is exposed over WebHttp with JSON in and out. POST operations
' read their arguments from the request body, and GET operations bind them from the query string
' through each UriTemplate. The body style set on each attribute decides the wire shape, so
' changing it, a parameter name or a template changes what clients must send. Several paged
' queries share one pattern: PageSize, PageIndex and a ByRef RecordCount handed back to the
' caller.
Imports System.Collections.Generic
Imports Elsazo.AlbeRel.Dispatch.Contracts
Imports System.ServiceModel
Imports System.Threading.Tasks
Imports System.ServiceModel.Web

Namespace Contracts
    ''' <summary>
    ''' Operation names default to the method names, and the templates below repeat them, so a
    ''' request path ending in GetDispatchers reaches the method of that name.
    ''' </summary>
    <ServiceContract()>
    Public Interface IDispatchService

        ' ==========================================
        ' Dispatchers
        ' ==========================================

        <OperationContract()>
        <WebInvoke(Method:="POST", UriTemplate:="GetDispatchers", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json, BodyStyle:=WebMessageBodyStyle.Wrapped)>
        Function GetDispatchers(ByVal SearchInput As Elsazo.Core.SearchOptions, Optional PageSize As Integer = 0, Optional PageIndex As Integer = 0, Optional ByRef RecordCount As Integer = 0) As List(Of DispatcherRecord)

        ''' <summary>
        ''' Wrapped body style makes the request an object keyed by parameter name, for example
        ''' {"SearchInput": {...}, "PageSize": 20, "PageIndex": 0}. The reply wraps the list
        ''' together with the ByRef RecordCount, since WebHttp returns ByRef values only in a
        ''' wrapped response.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", UriTemplate:="GetDispatcherQueue", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json, BodyStyle:=WebMessageBodyStyle.Wrapped)>
        Function GetDispatcherQueue(ByVal SearchInput As Elsazo.Core.SearchOptions, Optional PageSize As Integer = 0, Optional PageIndex As Integer = 0, Optional ByRef RecordCount As Integer = 0) As List(Of CollectionDetailRecord)

        ''' <summary>
        ''' DataContractJsonSerializer writes a Dictionary as an array of Key/Value objects, so
        ''' clients receive [{"Key": "...", "Value": 3}, ...] rather than a plain JSON object.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", UriTemplate:="GetDispatcherQueueSummary", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json, BodyStyle:=WebMessageBodyStyle.Wrapped)>
        Function GetDispatcherQueueSummary(ByVal SearchInput As Elsazo.Core.SearchOptions) As Dictionary(Of String, Integer)

        ''' <summary>
        ''' Takes a single record but still uses the wrapped style, so the body must be
        ''' {"UpdatedRecord": {...}} and not the bare record.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", UriTemplate:="SaveDispatcher", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json, BodyStyle:=WebMessageBodyStyle.Wrapped)>
        Function SaveDispatcher(ByVal UpdatedRecord As DispatcherRecord) As Integer

        ''' <summary>
        ''' Same paging shape as GetDispatchers, returning route records instead of dispatcher
        ''' records.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", UriTemplate:="GetDispatchersRoutes", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json, BodyStyle:=WebMessageBodyStyle.Wrapped)>
        Function GetDispatchersRoutes(ByVal SearchInput As Elsazo.Core.SearchOptions, Optional PageSize As Integer = 0, Optional PageIndex As Integer = 0, Optional ByRef RecordCount As Integer = 0) As List(Of DispatcherRouteRecord)

        ''' <summary>
        ''' Declared as Sub, so a successful reply carries no result; a failure can reach the client
        ''' only as a fault or an HTTP error status.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", UriTemplate:="SaveDispatcherRoute", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json, BodyStyle:=WebMessageBodyStyle.Wrapped)>
        Sub SaveDispatcherRoute(ByVal UpdatedRecord As DispatcherRouteRecord)

        ''' <summary>
        ''' Deletion takes the whole route record, wrapped as {"UpdatedRecord": ...}, not just an
        ''' identifier.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", UriTemplate:="DeleteDispatcherRoute", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json, BodyStyle:=WebMessageBodyStyle.Wrapped)>
        Sub DeleteDispatcherRoute(ByVal UpdatedRecord As DispatcherRouteRecord)

        ''' <summary>
        ''' Unlike GetDispatchers, none of the paging parameters is optional, though both return
        ''' DispatcherRecord lists plus a RecordCount.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", UriTemplate:="SearchDispatchers", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json, BodyStyle:=WebMessageBodyStyle.Wrapped)>
        Function SearchDispatchers(ByVal SearchOptions As Elsazo.Core.SearchOptions, ByVal PageSize As Integer, ByVal PageIndex As Integer, ByRef RecordCount As Integer) As List(Of DispatcherRecord)

        ''' <summary>
        ''' RouteId is parsed from the query string into an Integer, so a non-numeric value fails
        ''' before the method runs. WrappedResponse wraps only the reply, as
        ''' {"GetRouteDispatcherResult": ...}.
        ''' </summary>
        <OperationContract()>
        <WebGet(UriTemplate:="GetRouteDispatcher?RouteId={RouteId}", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json, BodyStyle:=WebMessageBodyStyle.WrappedResponse)>
        Function GetRouteDispatcher(ByVal RouteId As Integer) As DispatcherRouteRecord


        ''' <summary>
        ''' In the JSON body the Guid travels as its hyphenated string form, under the key
        ''' CoolectionGUID exactly as spelled here.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", UriTemplate:="AttachDispatcherToCollection", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json, BodyStyle:=WebMessageBodyStyle.Wrapped)>
        Function AttachDispatcherToCollection(ByVal CoolectionGUID As Guid, ByVal Dispatcher As DispatcherRecord) As Boolean

        ''' <summary>
        ''' Each template variable must match its parameter name, and the CoolectionGUID query value
        ''' must parse as a Guid for the call to be dispatched.
        ''' </summary>
        <OperationContract()>
        <WebGet(UriTemplate:="AttachBranchToCollection?CoolectionGUID={CoolectionGUID}&BranchId={BranchId}", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json, BodyStyle:=WebMessageBodyStyle.WrappedResponse)>
        Function AttachBranchToCollection(ByVal CoolectionGUID As Guid, ByVal BranchId As Integer) As Boolean


        ''' <summary>
        ''' RouteDetails comes from the routing contracts namespace, so its data contract shape is
        ''' also part of this operation's wire format.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", UriTemplate:="AttachRouteToCollection", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json, BodyStyle:=WebMessageBodyStyle.Wrapped)>
        Function AttachRouteToCollection(ByVal CoolectionGUID As Guid, ByVal RouteDetails As Elsazo.FMS.Routing.Contracts.RouteDetails) As Boolean

        ' ==========================================
        ' Dispatchers Identifiers
        ' ==========================================

        <OperationContract()>
        <WebInvoke(Method:="POST", UriTemplate:="SearchDispatchersIdentifiers", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json, BodyStyle:=WebMessageBodyStyle.Wrapped)>
        Function SearchDispatchersIdentifiers(ByVal SearchQuery As Elsazo.Core.SearchQuery, ByVal OrderByOptions As List(Of Elsazo.Core.OrderByOptions), ByVal PageSize As Integer, ByVal PageIndex As Integer) As Task(Of Tuple(Of IEnumerable(Of DispatchersIdentifierRecord), Integer))

        ' get dispatchers identifiers based on their entitylinks
        <OperationContract()>
        <WebInvoke(Method:="POST", UriTemplate:="GetDispatchersIdentifiersByEntity", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json, BodyStyle:=WebMessageBodyStyle.Wrapped)>
        Function GetDispatchersIdentifiersByEntity(ByVal SearchQuery As Elsazo.Core.SearchQuery, ByVal EnityId As Integer, ByVal OrderByOptions As List(Of Elsazo.Core.OrderByOptions)) As Task(Of IEnumerable(Of DispatchersIdentifierRecord))

        ''' <summary>
        ''' A Task-returning operation runs asynchronously on the server while the client still sees
        ''' an ordinary request and reply. The result is a CallResponse wrapping a list of
        ''' per-collection results.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", UriTemplate:="AutoDispatching", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json, BodyStyle:=WebMessageBodyStyle.Wrapped)>
        Function AutoDispatching(ByVal CollectionGuids As List(Of Guid)) As Task(Of Elsazo.Core.CallResponse(Of List(Of AutoDispatchingCollectionResult)))

        ' ==========================================
        ' Dispatchers Categories
        ' ==========================================

        <OperationContract()>
        <WebGet(UriTemplate:="GetDispatchersCategories", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json, BodyStyle:=WebMessageBodyStyle.WrappedResponse)>
        Function GetDispatchersCategories() As List(Of DispatchersCategory)

        ' ==========================================
        ' Export
        ' ==========================================

        <OperationContract()>
        <WebInvoke(Method:="POST", UriTemplate:="GetDispatchersList", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json, BodyStyle:=WebMessageBodyStyle.Wrapped)>
        Function GetDispatchersList(ByVal SearchQuery As Elsazo.Core.SearchQuery, ByVal OrderByOptions As List(Of Elsazo.Core.OrderByOptions), Optional PageSize As Integer = 0, Optional PageIndex As Integer = 0, Optional ByRef RecordCount As Integer = 0) As List(Of DispatchersDTO)

        ''' <summary>
        ''' Returns file bytes inside JSON. DataContractJsonSerializer writes a Byte array as an
        ''' array of numbers, so the payload is several times the size of the file.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", UriTemplate:="ExportDispatchersToExcel", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json, BodyStyle:=WebMessageBodyStyle.Wrapped)>
        Function ExportDispatchersToExcel(ByVal SearchQuery As Elsazo.Core.SearchQuery, ByVal OrderByOptions As List(Of Elsazo.Core.OrderByOptions), ByVal ExportMembers As List(Of String)) As Byte()


        ''' <summary>
        ''' History lookup keyed by SearchOptions; the next operation returns the same record type
        ''' but takes a SearchQuery plus explicit ordering.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", UriTemplate:="GetDispatcherDetailsHistory", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json, BodyStyle:=WebMessageBodyStyle.Wrapped)>
        Function GetDispatcherDetailsHistory(ByVal SearchInput As Elsazo.Core.SearchOptions, Optional PageSize As Integer = 0, Optional PageIndex As Integer = 0, Optional ByRef RecordCount As Integer = 0) As List(Of CollectionDetailRecord)

        ''' <summary>
        ''' Same paging shape as the other list operations, with ordering passed separately as a
        ''' list of OrderByOptions.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", UriTemplate:="GetDispatcherDetailsWithHistory", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json, BodyStyle:=WebMessageBodyStyle.Wrapped)>
        Function GetDispatcherDetailsWithHistory(ByVal SearchQuery As Elsazo.Core.SearchQuery, ByVal OrderByOptions As List(Of Elsazo.Core.OrderByOptions), Optional PageSize As Integer = 0, Optional PageIndex As Integer = 0, Optional ByRef RecordCount As Integer = 0) As List(Of CollectionDetailRecord)


        ' ==========================================
        ' DispatchGUID - Keywords
        ' ==========================================

        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Wrapped, UriTemplate:="GetCollectionKeywordDetails", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json)>
        Function GetCollectionKeywordDetails(ByVal SearchInput As Elsazo.Core.SearchOptions, Optional PageSize As Integer = 0, Optional PageIndex As Integer = 0, Optional ByRef RecordCount As Integer = 0) As List(Of CollectionKeywordDetailModel)

        ''' <summary>
        ''' With the Bare body style, the request body is the CollectionKeyword JSON itself,
        ''' unwrapped, and the reply is the CallResponse object directly. Bare allows only one body
        ''' parameter, so adding a second one here would be rejected when the service is set up.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Bare, UriTemplate:="SaveCollectionKeyword", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json)>
        Function SaveCollectionKeyword(ByVal UpdatedRecord As CollectionKeyword) As Elsazo.Core.CallResponse

        ''' <summary>
        ''' Deletion also sends the whole keyword object as the body, not an identifier.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Bare, UriTemplate:="DeleteCollectionKeyword", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json)>
        Function DeleteCollectionKeyword(ByVal UpdatedRecord As CollectionKeyword) As Elsazo.Core.CallResponse

        ''' <summary>
        ''' The body is a bare JSON array of integers, for example [4, 9, 15].
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Bare, UriTemplate:="DeleteCollectionKeywordBulk", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json)>
        Function DeleteCollectionKeywordBulk(ByVal selectedIds As List(Of Integer)) As Elsazo.Core.CallResponse

        ''' <summary>
        ''' The body is the DispatcherEntityCheckRequest object itself, and the answer comes back in
        ''' a CallResponse.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Bare, UriTemplate:="DispatcherEntityCheck", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json)>
        Function DispatcherEntityCheck(request As DispatcherEntityCheckRequest) As Elsazo.Core.CallResponse

        ''' <summary>
        ''' Import takes a bare JSON array of keyword objects in a single request.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Bare, UriTemplate:="ImportCollectionKeywords", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json)>
        Function ImportCollectionKeywords(ByVal UpdatedRecords As List(Of CollectionKeyword)) As Elsazo.Core.CallResponse

        ''' <summary>
        ''' No RequestFormat is set because a GET has no body. EntityId comes from the query string,
        ''' and the Task result is wrapped as {"GetEntityLocalSettingsResult": ...}.
        ''' </summary>
        <OperationContract()>
        <WebGet(UriTemplate:="GetEntityLocalSettings?EntityId={EntityId}", ResponseFormat:=WebMessageFormat.Json, BodyStyle:=WebMessageBodyStyle.WrappedResponse)>
        Function GetEntityLocalSettings(ByVal EntityId As Integer) As Task(Of EntityLocalSettingsRecord)

        ''' <summary>
        ''' Takes the same bare list shape as ImportCollectionKeywords but is a separate operation
        ''' with its own URL.
        ''' </summary>
        <OperationContract()>
        <WebInvoke(Method:="POST", BodyStyle:=WebMessageBodyStyle.Bare, UriTemplate:="SaveCollectionKeywordsForDispatcherIdentifier", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json)>
        Function SaveCollectionKeywordsForDispatcherIdentifier(ByVal UpdatedRecords As List(Of CollectionKeyword)) As Elsazo.Core.CallResponse

        ''' <summary>
        ''' DispactherName must be URL-encoded in the query string, so a name such as North &amp;
        ''' South is sent as North%20%26%20South. The template variable must stay spelled exactly as
        ''' the parameter.
        ''' </summary>
        <OperationContract()>
        <WebGet(UriTemplate:="GetDispatcherIdByName?DispactherName={DispactherName}", ResponseFormat:=WebMessageFormat.Json, BodyStyle:=WebMessageBodyStyle.WrappedResponse)>
        Function GetDispatcherIdByName(ByVal DispactherName As String) As Integer

    End Interface

    ''' <summary>
    ''' An independent contract with two GET operations whose declared return type is Object, so the
    ''' serialized shape follows the runtime value rather than the contract. In GetCustomerSetting,
    ''' SettingType is a Byte, so query values outside 0 to 255 fail conversion.
    ''' </summary>
    <ServiceContract()>
    Public Interface ISettingService
        ' Retrieving all Setting Based on Setting Type and Key
        <OperationContract()>
        <WebGet(UriTemplate:="GetSetting?SettingTypeId={SettingTypeId}&SettingKey={SettingKey}&SettingId={SettingId}&ReturnDefault={ReturnDefault}", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json, BodyStyle:=WebMessageBodyStyle.WrappedResponse)>
        Function GetSetting(ByVal SettingTypeId As Integer, SettingKey As String, ByVal SettingId As Integer, Optional ByVal ReturnDefault As Boolean = True) As Object
        ' Retrieving specific customer setting
        <OperationContract()>
        <WebGet(UriTemplate:="GetCustomerSetting?SettingType={SettingType}&Entity={Entity}&CustomerID={CustomerID}&SettingID={SettingID}&ReturnDefault={ReturnDefault}", RequestFormat:=WebMessageFormat.Json, ResponseFormat:=WebMessageFormat.Json, BodyStyle:=WebMessageBodyStyle.WrappedResponse)>
        Function GetCustomerSetting(ByVal SettingType As Byte, ByVal Entity As String, ByVal CustomerID As Integer, ByVal SettingID As Integer, Optional ByVal ReturnDefault As Boolean = True) As Object
    End Interface
End Namespace
