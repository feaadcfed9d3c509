' Declares a WCF contract with one paged search over PackEntitySettingRecord. It takes PageSize
' before PageIndex and returns RecordCount by reference in the reply.
Imports System.ServiceModel

Namespace Contracts

    <ServiceContract()>
    Public Interface IPackEntityService
        <OperationContract()>
        Function Search(ByVal SearchOptions As Elsazo.Core.SearchOptions,
                        Optional ByVal PageSize As Integer = Nothing,
                        Optional ByVal PageIndex As Integer = Nothing,
                        Optional ByRef RecordCount As Integer = Nothing) As List(Of PackEntitySettingRecord)

    End Interface

End Namespace
