' Holds one additional charge row, keyed by LHCA_GUID and tied to a GLHContract through LHCN_GUID,
' with minimum, per-weight and step amounts stored as Single.
Imports System.Runtime.Serialization

<DataContract()>
Public Class GLHContractsAddCharges

    <DataMember()>
    Public Property LHCA_GUID As System.Guid
    <DataMember()>
    Public Property LHCN_GUID As System.Guid
    <DataMember()>
    Public Property LHAC_ID As Integer
    ''' <summary>
    ''' Typed Integer, unlike the String LHCA_OtherChargeDesc2 beside it.
    ''' </summary>
    <DataMember()>
    Public Property LHCA_OtherChargeDesc As Integer
    <DataMember()>
    Public Property LHCA_OtherChargeDesc2 As String
    <DataMember()>
    Public Property LHCA_MinCharge As Single
    <DataMember()>
    Public Property LHCA_WgtCharge As Single
    <DataMember()>
    Public Property LHCA_WgtStep As Single
    <DataMember()>
    Public Property LHCA_ChargingWeight As String

End Class
