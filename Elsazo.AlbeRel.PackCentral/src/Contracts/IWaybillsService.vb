' Declares a WCF contract for waybill records: two paged searches plus get, add, update and delete
' by shipment ID. All operations are request-reply, so callers wait for each result. Both paged
' searches take PageSize before PageIndex.
Imports System.ServiceModel

Namespace Contracts
    ''' <summary>
    ''' A service that handles waybill related requests
    ''' </summary>
    <ServiceContract()>
    Public Interface IWaybillsService
        ''' <summary>
        ''' Search returns ShipmentPickupRecord items, while SearchWaybills returns
        ''' PackWaybillRecord items from the same arguments.
        ''' </summary>
        <OperationContract()>
        Function Search(ByVal SearchOptions As Elsazo.Core.SearchOptions,
                        Optional ByVal PageSize As Integer = Nothing,
                        Optional ByVal PageIndex As Integer = Nothing,
                        Optional ByRef RecordCount As Integer = Nothing) As List(Of ShipmentPickupRecord)


        <OperationContract()>
        Function SearchWaybills(ByVal SearchOptions As Elsazo.Core.SearchOptions,
                        Optional ByVal PageSize As Integer = Nothing,
                        Optional ByVal PageIndex As Integer = Nothing,
                        Optional ByRef RecordCount As Integer = Nothing) As List(Of PackWaybillRecord)

        <OperationContract()>
        Function Delete(ByVal ShipmentID As Integer) As Integer

        <OperationContract()>
        Function GetOne(ByVal ShipmentID As Integer) As PackWaybillRecord


        <OperationContract()>
        Function Update(
        ByVal PackWaybillRecord As PackWaybillRecord) As Integer

        ''' <summary>
        ''' Add is a ByRef Sub, so whatever the service sets on the record is the caller's only
        ''' result.
        ''' </summary>
        <OperationContract()>
        Sub Add(ByRef PackWaybillRecord As PackWaybillRecord)

    End Interface


End Namespace
