' Declares a WCF contract with one paged country search. PageSize precedes PageIndex, and
' RecordCount is ByRef, so its value comes back in the reply.
Imports System.ServiceModel

Namespace Contracts

    <ServiceContract()>
    Public Interface ICountryService
        <OperationContract()>
        Function Search(ByVal SearchOptions As Elsazo.Core.SearchOptions,
                        Optional ByVal PageSize As Integer = Nothing,
                        Optional ByVal PageIndex As Integer = Nothing,
                        Optional ByRef RecordCount As Integer = Nothing) As List(Of CountryRecord)

    End Interface

End Namespace
