' Declares a WCF contract with the same three one-way preparation operations as the component
' factory contract, for global, region and entity-local files. Callers get no reply, so
' service-side failures are not reported to them.
Imports System.ServiceModel
Imports Elsazo.AlbeRel.PackCentral.Enums

Namespace Contracts
    <ServiceContract()>
    Public Interface IClientDataFactoryService

        <OperationContract(isoneway:=True)>
        Sub PrepareGlobalFile(ByVal Entity As String, ByVal RegistrationGuid As Nullable(Of Guid), ByVal ComponentsOwner As ComponentsOwnerEnum)

        <OperationContract(isoneway:=True)>
        Sub PrepareRegionFile(ByVal RegionCode As String, ByVal Entity As String, ByVal RegistrationGuid As Nullable(Of Guid), ByVal ComponentsOwner As ComponentsOwnerEnum)


        <OperationContract(isoneway:=True)>
        Sub PrepareEntityLocalFile(ByVal Entity As String, ByVal RegistrationGuid As Nullable(Of Guid), ByVal ComponentsOwner As ComponentsOwnerEnum)
    End Interface


End Namespace
