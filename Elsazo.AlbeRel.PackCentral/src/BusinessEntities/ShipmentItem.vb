' Describes one line of a shipment's goods as a data contract: quantities, weights, volumes,
' references and customs value. Most properties carry DataMember and travel through serialization.
' ChargeableWeight, VolumeCBM and ChargeableCBM do not, so they exist only in memory on the side
' that sets them.
Imports System.Runtime.Serialization

Namespace BusinessEntities


    <DataContract()> _
    Public Class ShipmentItem

        <DataMember()> _
        Public Property PackageType() As String

        <DataMember()> _
        Public Property Quantity() As Integer

        <DataMember()> _
        Public Property Weight() As Weight

        <DataMember()> _
        Public Property Comments() As String

        <DataMember()> _
        Public Property Reference() As String

        ''' <summary>
        ''' This auto-property has no initializer, so it stays Nothing until a caller assigns a
        ''' list. Pieces can be added only after one is created.
        ''' </summary>
        <DataMember()> _
        Public Property PiecesDimensions() As List(Of Dimensions)

        <DataMember()> _
        Public Property CommodityCode() As String

        <DataMember()> _
        Public Property RateClass() As Integer

        <DataMember()> _
        Public Property MarksAndNumbers() As String

        <DataMember()> _
        Public Property Reference1() As String

        <DataMember()> _
        Public Property Reference2() As String

        <DataMember()> _
        Public Property Reference3() As String

        <DataMember()> _
        Public Property Reference4() As String

        <DataMember()> _
        Public Property Reference5() As String

        <DataMember()> _
        Public Property GoodsDescription() As String

        <DataMember()> _
        Public Property CountryOfOrigion() As String

        <DataMember()> _
        Public Property ExtraQuantity() As Integer

        <DataMember()> _
        Public Property ExtraPackingType() As String

        <DataMember()> _
        Public Property ContainerNumber() As String

        <DataMember()> _
        Public Property SealNumber() As String

        <DataMember()> _
        Public Property Category() As String

        <DataMember()> _
        Public Property Volume() As Volume

        <DataMember()> _
        Public Property VolumetricWeight() As Weight


        ''' <summary>
        ''' This property and the next two lack DataMember, so DataContractSerializer skips them.
        ''' After a round trip they come back with default values, and the receiving side would have
        ''' to set them again.
        ''' </summary>
        Public Property ChargeableWeight() As Weight
        Public Property VolumeCBM() As Double
        Public Property ChargeableCBM() As Double

        <DataMember()> _
        Public Property CustomsValue() As Money


    End Class

End Namespace
