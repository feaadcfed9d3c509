' Service contract for searching and adding carrier-management records for AWBs, along with their
' history. Each search takes SearchOptions and optional paging values, and returns the total
' through the ByRef RecordCount, which WCF serializes into the reply. The add operations take
' their lists ByRef, so the list as the service leaves it is sent back to the caller.
Imports Elsazo.Core
Imports System.ServiceModel

<ServiceContract()>
Public Interface ICarrierManagementService

    ''' <summary>
    ''' The Optional defaults are VB call-site values only and are not carried in the WCF contract.
    ''' </summary>
    <OperationContract()>
    Function SearchAWBsCarriersManagementRecord(ByVal SearchInput As SearchOptions,
                                                Optional ByVal PageSize As Integer = 0,
                                                Optional ByVal PageIndex As Integer = 0,
                                                Optional ByRef RecordCount As Integer = 0) As List(Of AWBsCarriersManagementRecord)

    <OperationContract()>
    Function SearchAWBsCarriersManagementHistoryRecord(ByVal SearchInput As SearchOptions,
                                                       Optional ByVal PageSize As Integer = 0,
                                                       Optional ByVal PageIndex As Integer = 0,
                                                       Optional ByRef RecordCount As Integer = 0) As List(Of AWBsCarriersManagementHistoryRecord)

    ''' <summary>
    ''' Because the list is ByRef, changes the service makes to the items reach the caller after the
    ''' call returns.
    ''' </summary>
    <OperationContract()>
    Sub AddAWBsCarriersManagementRecord(ByRef AWBsCarriersManagementList As List(Of AWBsCarriersManagementRecord))

    <OperationContract()>
    Sub AddAWBsCarriersManagementHistoryRecord(ByRef AWBsCarriersManagementHistoryList As List(Of AWBsCarriersManagementHistoryRecord))


End Interface
