' Stand-in for the Dispatch back office (014 ICollectionService): the member the web services call, over its own store.
Imports Elsazo.AlbeRel.Dispatch

''' <summary>
''' The cities collections are or are not made from (InvalidCity).
''' </summary>
<ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single, ConcurrencyMode:=ConcurrencyMode.Single, IncludeExceptionDetailInFaults:=True)>
Public Class Dispatch
    Implements ICollectionService

    ''' <summary>
    ''' The operation of 014's ICollectionService that the web services call, under that contract's
    ''' name; its other members are not served.
    ''' </summary>
    <ServiceContract(Name:="ICollectionService")>
    Public Interface ICollectionService
        <OperationContract()>
        Function SearchCollectionInvalidCities(SearchQuery As SearchQuery, orderByOptions As IEnumerable(Of OrderByOptions), PageSize As Integer, PageIndex As Integer) As Tuple(Of IEnumerable(Of CollectionInvalidCityModel), Integer)
    End Interface

    Private ReadOnly _Store As Store

    Public Sub New(Store As Store)
        _Store = Store
    End Sub

    ''' <summary>
    ''' One page of the cities searched for, with the count of all of them.
    ''' </summary>
    Public Function SearchCollectionInvalidCities(SearchQuery As SearchQuery, orderByOptions As IEnumerable(Of OrderByOptions), PageSize As Integer, PageIndex As Integer) As Tuple(Of IEnumerable(Of CollectionInvalidCityModel), Integer) Implements ICollectionService.SearchCollectionInvalidCities
        Dim Cities = OrderBy(Where(_Store.Records(Of CollectionInvalidCityModel)("InvalidCity"), SearchQuery), orderByOptions)
        Return Tuple.Create(Of IEnumerable(Of CollectionInvalidCityModel), Integer)(Page(Cities, PageSize, PageIndex), Cities.Count)
    End Function

End Class
