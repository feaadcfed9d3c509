' Holds the fields of one shipment item line as plain auto-implemented properties, with no
' validation or logic of its own.
Option Strict On

Public Class ShipmentItemDto

#Region " Construction and Finalization "

    ''' <summary>
    ''' Leaves every property at its default, so strings start as Nothing.
    ''' </summary>
    Public Sub New()
    End Sub

#End Region

#Region " Properties "
    Public Property Category As String
    Public Property Pieces As Integer
    Public Property RateClass As String
    ''' <summary>
    ''' Weights are Double but the volume figures below are Decimal; under Option Strict, copying a
    ''' weight into them needs an explicit conversion.
    ''' </summary>
    Public Property GrossWeight As Double?
    Public Property ChargeableWeight As Double?
    Public Property CommodityNo As String
    Public Property CustomsValue As String
    Public Property Packing As String
    Public Property ContainerNumber As String
    Public Property SealNumber As String
    Public Property VolumeWeight As Decimal?
    Public Property VolumeCBM As Decimal?
    Public Property ChargeCBM As Decimal?
    Public Property RateUnit As String
    ''' <summary>
    ''' Unlike Pieces, these counts are nullable, so an unset value stays Nothing rather than zero.
    ''' </summary>
    Public Property NoOfUnits As Integer?
    Public Property Packing2 As String
    Public Property Pieces2 As Integer?
    Public Property CountryOfOrigin As String
    Public Property Reference As String
    Public Property GoodsDescription As String
    Public Property MarksAndNumbers As String
    Public Property Reference1 As String
    Public Property Reference2 As String
    Public Property Reference3 As String
    Public Property Reference4 As String
    Public Property Reference5 As String
    Public Property ItemNumber As String
    Public Property Description As String

#End Region

End Class
