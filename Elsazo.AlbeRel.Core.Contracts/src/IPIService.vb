' Service contract for PI mapping data: a paged search driven by SearchOptions that reports the
' total through the ByRef RecordCount, and a lookup of PI numbers from a PINumberRequest.
Imports System.ServiceModel
Imports Elsazo.Core

<ServiceContract()>
Public Interface IPIService

    <OperationContract()>
    Function SearchPIMapping(ByVal SearchInput As SearchOptions,
                             Optional ByVal PageSize As Integer = 0,
                             Optional ByVal PageIndex As Integer = 0,
                             Optional ByRef RecordCount As Integer = 0) As List(Of PIMappingRecord)

    <OperationContract()>
    Function GetPINumbers(ByVal PINumberRequest As PINumberRequest) As List(Of PIMappingDto)

End Interface
