' Holds one container unit rate for a contract, linked by LHCN_GUID. Its four numeric members are
' Nullable(Of Single), so Nothing marks an absent value apart from zero, while WeightUnit and
' StepUnit are free strings.
Imports System.Runtime.Serialization

<DataContract()>
Public Class GLHContractsContainersUnits

    <DataMember()>
    Public Property ID As System.Int32
    <DataMember()>
    Public Property LHCN_GUID As System.Guid
    <DataMember()>
    Public Property UnitType As String
    <DataMember()>
    Public Property UnitRate As Nullable(Of Single)
    <DataMember()>
    Public Property MaximumWeight As Nullable(Of Single)
    <DataMember()>
    Public Property WeightUnit As String
    <DataMember()>
    Public Property AdditionalRate As Nullable(Of Single)
    <DataMember()>
    Public Property RateStep As Nullable(Of Single)
    <DataMember()>
    Public Property StepUnit As String

End Class
