' Carries one product's monthly figures as a data contract. The DataContractSerializer writes
' every property by name under the shared namespace constant.
Imports System.ServiceModel
Imports System.Runtime.Serialization

<DataContract(NameSpace:=Constants.NOUNS.NS_ELSAZO_REACH_8_v1_0)>
<Serializable()>
Public Class AccountProductions

    Public Sub New()

    End Sub

    ''' <summary>
    ''' The nullable figures stay Nothing when absent, while ProdMonth and ProdYear are plain
    ''' Integers and fall back to 0.
    ''' </summary>
    <DataMember()>
    Public Property RevenueUSD As Nullable(Of Single)

    <DataMember()>
    Public Property TotalShipments As Nullable(Of Integer)

    <DataMember()>
    Public Property TotalWeight As Nullable(Of Single)

    <DataMember()>
    Public Property ProductName As String

    <DataMember()>
    Public Property ProdMonth As Integer

    <DataMember()>
    Public Property ProdYear As Integer

    ''' <summary>
    ''' TS is not nullable, so an unset value serializes as DateTime.MinValue.
    ''' </summary>
    <DataMember()>
    Public Property TS As DateTime

    <DataMember()>
    Public Property SubProductName As String

    <DataMember()>
    Public Property ProductCode As String

    <DataMember()>
    Public Property RevenueLocal As Nullable(Of Single)

    <DataMember()>
    Public Property GProfitUSD As Nullable(Of Single)

    <DataMember()>
    Public Property GProfitLOC As Nullable(Of Single)

End Class
