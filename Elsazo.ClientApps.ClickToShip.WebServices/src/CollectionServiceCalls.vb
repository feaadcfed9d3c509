Imports System.ServiceModel

''' <summary>
''' 014's ICollectionService as PGetNonServiceableCities calls it, under that contract's name:
''' SearchCollectionInvalidCities answered within the call. The contract's own form returns a Task,
''' which Mono's WCF client never completes.
''' </summary>
<ServiceContract(Name:="ICollectionService")>
Public Interface ICollectionServiceCalls

    <OperationContract()>
    Function SearchCollectionInvalidCities(ByVal SearchQuery As Elsazo.Core.SearchQuery,
                                           ByVal orderByOptions As IEnumerable(Of Elsazo.Core.OrderByOptions),
                                           ByVal PageSize As Integer, ByVal PageIndex As Integer) As Tuple(Of IEnumerable(Of Elsazo.AlbeRel.Dispatch.CollectionInvalidCityModel), Integer)

End Interface
