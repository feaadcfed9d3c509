' Stand-in for the ExpAcc back office (009 ICustomerService): the members the web services call, over its own store.
Imports Elsazo.AlbeRel.ExpAcc.Contracts

''' <summary>
''' Customers' waybill ranges (Range, with Used: how many of its numbers are taken) and customer
''' properties (CustomerProperty).
''' </summary>
<ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single, ConcurrencyMode:=ConcurrencyMode.Single, IncludeExceptionDetailInFaults:=True)>
Public Class ExpAcc
    Implements ICustomerService

    ''' <summary>
    ''' The operations of 009's ICustomerService that the web services call, under that contract's
    ''' name.
    ''' </summary>
    <ServiceContract(Name:="ICustomerService")>
    Public Interface ICustomerService
        <OperationContract()>
        Function Search(SearchInput As SearchOptions, PageSize As Integer, PageIndex As Integer, ByRef RecordCount As Integer) As List(Of CustomerHAWBRangeExtraDetail)
        <OperationContract()>
        Function SearchCustomerProperties(SearchInput As SearchOptions, PageSize As Integer, PageIndex As Integer, ByRef RecordCount As Integer) As List(Of CustomerProperty)
    End Interface

    Private ReadOnly _Store As Store

    Public Sub New(Store As Store)
        _Store = Store
    End Sub

    Private Shared Function Found(Of T)(Items As IEnumerable(Of T), SearchInput As SearchOptions, PageSize As Integer, PageIndex As Integer, ByRef RecordCount As Integer) As List(Of T)
        Dim Result = OrderBy(Where(Items, SearchInput.FilterOptions), SearchInput.OrderOptions)
        RecordCount = Result.Count
        Return Page(Result, PageSize, PageIndex)
    End Function

    ''' <summary>
    ''' The ranges searched for; Remaining counts the range's numbers (check digit left off) not
    ''' yet used.
    ''' </summary>
    Public Function Search(SearchInput As SearchOptions, PageSize As Integer, PageIndex As Integer, ByRef RecordCount As Integer) As List(Of CustomerHAWBRangeExtraDetail) Implements ICustomerService.Search
        Dim Ranges = _Store.Elements("Range").Select(
            Function(o)
                Dim Range = Store.Make(Of CustomerHAWBRangeExtraDetail)(o)
                Range.Remaining = CInt(Range.ToNumber \ 10 - Range.FromNumber \ 10 + 1 - CLng(o.@Used))
                Return Range
            End Function)
        Return Found(Ranges, SearchInput, PageSize, PageIndex, RecordCount)
    End Function

    Public Function SearchCustomerProperties(SearchInput As SearchOptions, PageSize As Integer, PageIndex As Integer, ByRef RecordCount As Integer) As List(Of CustomerProperty) Implements ICustomerService.SearchCustomerProperties
        Return Found(_Store.Records(Of CustomerProperty)("CustomerProperty"), SearchInput, PageSize, PageIndex, RecordCount)
    End Function

End Class
