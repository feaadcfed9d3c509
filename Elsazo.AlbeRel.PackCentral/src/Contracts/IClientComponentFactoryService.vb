' Declares a WCF contract that asks the service to prepare client files: one named component, plus
' the global, region and entity-local files. Every operation is one-way, so callers get no result
' and no report of service-side faults or completion.
Imports System.ServiceModel
Imports Elsazo.AlbeRel.PackCentral.Enums


Namespace Contracts
    <ServiceContract()>
    Public Interface IClientComponentFactoryService


        ''' <summary>
        ''' ComponentType travels as a plain Integer, so the contract does not limit it to
        ''' ComponentTypeEnum's values. RegistrationGUID is nullable and may be sent as null.
        ''' </summary>
        <OperationContract(IsOneWay:=True)>
        Sub PrepareCTSComponent(ByVal Path As String, ByVal RegistrationGUID As Guid?, ByVal Entity As String, ByVal ComponentType As Integer, ByVal ComponentName As String, ByVal ComponentVersion As String, ByVal ComponentsOwner As ComponentsOwnerEnum)

        <OperationContract(isoneway:=True)>
        Sub PrepareGlobalFile(ByVal Entity As String, ByVal RegistrationGuid As Nullable(Of Guid), ByVal ComponentsOwner As ComponentsOwnerEnum)

        <OperationContract(isoneway:=True)>
        Sub PrepareRegionFile(ByVal RegionCode As String, ByVal Entity As String, ByVal RegistrationGuid As Nullable(Of Guid), ByVal ComponentsOwner As ComponentsOwnerEnum)


        <OperationContract(isoneway:=True)>
        Sub PrepareEntityLocalFile(ByVal Entity As String, ByVal RegistrationGuid As Nullable(Of Guid), ByVal ComponentsOwner As ComponentsOwnerEnum)

    End Interface

End Namespace
