' Stand-in for the Content back office (017 IContentService): the member the web services call, over its own store.
Imports Elsazo.Content.Contracts

''' <summary>
''' The published articles (Article).
''' </summary>
<ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single, ConcurrencyMode:=ConcurrencyMode.Single, IncludeExceptionDetailInFaults:=True)>
Public Class Content
    Implements IContentService

    ''' <summary>
    ''' The operation of 017's IContentService that the web services call, under that contract's
    ''' name; its other members are not served.
    ''' </summary>
    <ServiceContract(Name:="IContentService")>
    Public Interface IContentService
        <OperationContract()>
        Function SearchArticles(Query As SearchQuery, OrderBy As IEnumerable(Of OrderByOptions), Includes As List(Of String), PageSize As Integer, PageIndex As Integer, ByRef RecordCount As Integer) As List(Of Article)
    End Interface

    Private ReadOnly _Store As Store

    Public Sub New(Store As Store)
        _Store = Store
    End Sub

    ''' <summary>
    ''' One page of the articles searched for, in the order asked; RecordCount counts them all.
    ''' Related records (Includes) are not kept here, so none are added.
    ''' </summary>
    Public Function SearchArticles(Query As SearchQuery, OrderBy As IEnumerable(Of OrderByOptions), Includes As List(Of String), PageSize As Integer, PageIndex As Integer, ByRef RecordCount As Integer) As List(Of Article) Implements IContentService.SearchArticles
        Dim Articles = Searching.OrderBy(Where(_Store.Records(Of Article)("Article"), Query), OrderBy)
        RecordCount = Articles.Count
        Return Page(Articles, PageSize, PageIndex)
    End Function

End Class
