Imports System.ServiceModel
Imports Elsazo.Core
''' <summary>
''' Marks the interface as a WCF service contract, so only members tagged OperationContract are
''' exposed as operations, and ByRef parameters travel back to the client in the reply message.
''' </summary>
<ServiceContract()>
Public Interface IEntitiesSurchargesService

    ''' <summary>
    ''' Each search returns one page and sends the total count back through the ByRef RecordCount.
    ''' </summary>
    <OperationContract()>
    Function SearchEntitiesSurcharges(ByVal SearchInput As SearchOptions,
                                      Optional ByVal PageSize As Integer = 0,
                                      Optional ByVal PageIndex As Integer = 0,
                                      Optional ByRef RecordCount As Integer = 0) As List(Of Entities.EntitiesSurcharge)

    ''' <summary>
    ''' Follows the same paging shape as the surcharge search: the defaults of 0 are VB compile-time
    ''' values filled in on the calling side, and the total count returns through RecordCount.
    ''' </summary>
    <OperationContract()>
    Function SearchShipmentServices(ByVal SearchInput As SearchOptions,
                                    Optional ByVal PageSize As Integer = 0,
                                    Optional ByVal PageIndex As Integer = 0,
                                    Optional ByRef RecordCount As Integer = 0) As List(Of ShipmentService)

    ''' <summary>
    ''' Returns detail rows under the same page and count convention, which lets callers page
    ''' details like the surcharges themselves.
    ''' </summary>
    <OperationContract()>
    Function SearchEntitySurchargesDetails(ByVal SearchInput As SearchOptions,
                                    Optional ByVal PageSize As Integer = 0,
                                    Optional ByVal PageIndex As Integer = 0,
                                    Optional ByRef RecordCount As Integer = 0) As List(Of EntitiesSurchargesDetail)

    ''' <summary>
    ''' Loads a single detail by its Id, the form SaveEntitySurchargeDetails accepts.
    ''' </summary>
    <OperationContract()>
    Function GetEntitySurchargeDetails(ByVal Id As Integer) As EntitiesSurchargesDetail

    ''' <summary>
    ''' Selects surcharge types by an entity given as a string and returns them as DTOs.
    ''' </summary>
    <OperationContract()>
    Function GetSurchargesTypesDtoByEntity(ByVal Entity As String) As List(Of Entities.SurchargesTypesDto)

    ''' <summary>
    ''' ByRef, so the detail as saved replaces the caller's instance from the reply.
    ''' </summary>
    <OperationContract()>
    Sub SaveEntitySurchargeDetails(ByRef EntitiesSurchargesDetail As EntitiesSurchargesDetail)

End Interface
