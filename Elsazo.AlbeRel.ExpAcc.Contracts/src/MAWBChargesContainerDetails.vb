' Data contract for one unit line under a charge, with unit identifier and type plus optional
' weight and amount.
Imports System.Runtime.Serialization

<DataContract()>
Public Class MAWBChargesContainerDetails

    <DataMember()>
    Public Property ID() As Integer
    <DataMember()>
    Public Property ChargeId() As Integer
    <DataMember()>
    Public Property UnitID() As String
    <DataMember()>
    Public Property UnitType() As String
    ''' <summary>
    ''' Nullable, so a missing weight or amount is Nothing and stays distinct from zero.
    ''' </summary>
    <DataMember()>
    Public Property Weight() As Nullable(Of Single)
    <DataMember()>
    Public Property Amount() As Nullable(Of Decimal)
End Class
