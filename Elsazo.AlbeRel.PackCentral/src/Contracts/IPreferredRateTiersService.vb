' Declares a WCF contract with one paged search for preferred rate tier records. Unlike the
' single-search contracts, PageIndex comes before PageSize here.
Imports System.ServiceModel

Namespace Contracts


    <ServiceContract()>
    Public Interface IPreferredRateTiersService
        <OperationContract()>
        Function SearchPreferredRateTiersDetailsLists(ByVal SearchOptions As Elsazo.Core.SearchOptions, Optional ByVal PageIndex As Integer = Nothing, Optional ByVal PageSize As Integer = Nothing, Optional ByRef RecordsCount As Integer = Nothing) As List(Of PreferredRateTiersRecord)
    End Interface

End Namespace
