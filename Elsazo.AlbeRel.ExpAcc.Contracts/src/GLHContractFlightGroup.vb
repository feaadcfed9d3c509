' Pairs a ContractGuid with a FlightGroupsID under its own integer ID, and all three serialize.
Imports System.Runtime.Serialization

<DataContract()>
Public Class GLHContractFlightGroup

    <DataMember()>
    Public Property ID As Integer

    <DataMember()>
    Public Property ContractGuid As Guid

    <DataMember()>
    Public Property FlightGroupsID As Integer

End Class
