' Declares the WCF service contract for waybill work: searching, saving and deleting shipments,
' building and finalizing consols and bags, and weight calculations. The weight operations share
' one parameter shape of product group, entity, customer and product type, and both weight-factor
' lookups return a WeightFactorEntity that pairs a factor with a metric type. Batch saves and
' query-based searches return tasks, so the service can run them asynchronously, while the older
' members are synchronous.
Imports System.ServiceModel
Imports System.Threading.Tasks
Imports Elsazo.Core
Imports Elsazo.Core.Contracts
Imports Elsazo.AlbeRel.ExpAcc.Contracts

<ServiceContract()>
Public Interface IWaybillService


    ''' <summary>
    ''' RecordCount is ByRef, so the service can send a total count back to the caller along with
    ''' the requested page.
    ''' </summary>
    <OperationContract()>
    Function Search(SearchInput As SearchOptions, Optional PageSize As Integer = 0, Optional PageIndex As Integer = 0, Optional ByRef RecordCount As Integer = 0) As List(Of Contracts.AWBRecord)
    <OperationContract()>
    Sub DeleteAEShipments(AWB As String, OriginEntity As String, ProductGroup As String)

    ''' <summary>
    ''' Dimensions and Factor are ByRef, so the service can hand back a reworked dimension string
    ''' and the factor it applied along with the result; WeightUnit defaults to "KG".
    ''' </summary>
    <OperationContract()>
    Function GetVolumetricWeight(ByRef Dimensions As String, ProductGroup As String, Optional Entity As String = "", Optional CustomerID As Int64 = 0, Optional ProductType As String = "", Optional ByRef Factor As Double = 0, Optional WeightUnit As String = "KG") As Double

    <OperationContract()>
    Function GetWeightFactor(HAWBGUID As String) As WeightFactorEntity

    <OperationContract()>
    Function GetRoundedWeight(Weight As Double, ProductGroup As String, Entity As String, WeightUnit As String) As Double
    <OperationContract()>
    Function GetCustomerWeightFactor(CustomerNumber As String, CustomerEntity As String, ProductGroup As String, Optional ProductType As String = "") As WeightFactorEntity

    ''' <summary>
    ''' The Obsolete attribute makes any compiled call to this produce a warning; it saves one
    ''' shipment and answers with a CallResponse, whereas SaveShipmentsAsync takes a batch and
    ''' returns the DTOs.
    ''' </summary>
    <OperationContract(), [Obsolete]>
    Function SaveShipment(Shipment As Contracts.ShipmentDto, UserId As String) As CallResponse

    <OperationContract()>
    Function SaveShipmentsAsync(Shipments As IEnumerable(Of ShipmentDto), UserId As String) As Task(Of IEnumerable(Of ShipmentDto))

    ''' <summary>
    ''' Takes a SearchQuery with optional ordering, paging and include lists, unlike Search, which
    ''' takes SearchOptions.
    ''' </summary>
    <OperationContract()>
    Function SearchConsolsAsync(SQ As SearchQuery,
                        Optional OrderBy As IEnumerable(Of OrderByOptions) = Nothing,
                        Optional PageSize As Integer = 0,
                        Optional PageIndex As Integer = 0,
                        Optional RecordCount As Integer = 0,
                        Optional Includes As IEnumerable(Of String) = Nothing) As Task(Of IEnumerable(Of Consol))
    <OperationContract()>
    Function SaveConsolsAsync(Consols As IEnumerable(Of Consol), UserId As String) As Task(Of IEnumerable(Of Consol))

    <OperationContract()>
    Function SaveBagsAsync(Bags As IEnumerable(Of Bag)) As Task(Of IEnumerable(Of Bag))

    <OperationContract()>
    Function FinalizeConsolAsync(Consol As Consol) As Task(Of FinalizeconsolResponse)

    ''' <summary>
    ''' Uses the same optional parameters and ByRef Dimensions and Factor as GetVolumetricWeight,
    ''' with the actual Weight added.
    ''' </summary>
    <OperationContract()>
    Function GetChargeableWeight(Weight As Double, ByRef Dimensions As String, ProductGroup As String, Optional Entity As String = "", Optional CustomerID As Int64 = 0, Optional ProductType As String = "", Optional ByRef Factor As Double = 0, Optional WeightUnit As String = "KG") As Double

    ''' <summary>
    ''' The result wraps a Bag in the FunctionResponse type from the ExpAcc contracts namespace.
    ''' </summary>
    <OperationContract()>
    Function ProcessMAWBWithNewBag(processData As Contracts.ProcessMAWBWithNewBagData) As Task(Of Elsazo.AlbeRel.ExpAcc.Contracts.FunctionResponse(Of Bag))


    <OperationContract()>
    Function SearchShipmentsAsync(SQ As SearchQuery,
                        Optional OrderBy As IEnumerable(Of OrderByOptions) = Nothing,
                        Optional PageSize As Integer = 0,
                        Optional PageIndex As Integer = 0,
                        Optional RecordCount As Integer = 0,
                        Optional Includes As IEnumerable(Of String) = Nothing) As Task(Of IEnumerable(Of Shipment))

End Interface
