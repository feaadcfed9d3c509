' Data contracts for a pickup request. Pickup holds where and when goods are collected, who to
' contact, and the shipments and item lines involved. PickupItemDetail describes one line of goods
' with its weight, volume, dimensions, money amounts and comments. Both classes only hold
' serializable properties and contain no logic. No member sets an explicit Name, so each
' property's name is also its serialized name, and renaming a property changes the wire format.
Imports System.Runtime.Serialization
Imports Elsazo.AlbeRel.PackCentral.Contracts
Imports Elsazo.AlbeRel.PackCentral.Enums

Namespace BusinessEntities

<DataContract()>
Public Class Pickup

    <DataMember()>
    Public Property PickupAddress() As Address

    <DataMember()>
    Public Property PickupContact() As Contact

    <DataMember()>
    Public Property PickupLocation() As String

    ''' <summary>
    ''' These four DateTime members are not nullable, so a pickup deserialized without them holds
    ''' DateTime.MinValue rather than Nothing.
    ''' </summary>
    <DataMember()>
    Public Property PickupDate() As DateTime

    <DataMember()>
    Public Property ReadyTime() As DateTime

    <DataMember()>
    Public Property LastPickupTime() As DateTime

    <DataMember()>
    Public Property ClosingTime() As DateTime

    <DataMember()>
    Public Property Comments() As String

    <DataMember()>
    Public Property Reference1() As String

    <DataMember()>
    Public Property Reference2() As String

    <DataMember()>
    Public Property Vehicle() As String

    ''' <summary>
    ''' Both lists stay Nothing unless the caller or the incoming message sets them.
    ''' </summary>
    <DataMember()>
    Public Property Shipments() As List(Of Shipment)

    <DataMember()>
    Public Property PickupItems() As List(Of PickupItemDetail)

    <DataMember()>
    Public Property Type() As String

    <DataMember()>
    Public Property DispatcherID() As Integer

    <DataMember()>
    Public Property ID() As Integer

    <DataMember()>
    Public Property Status() As PickupStatusEnum

    <DataMember()>
    Public Property IsShieldService() As Boolean


End Class


<DataContract()>
Public Class PickupItemDetail

    <DataMember()>
    Public Property ProductGroup() As String

    <DataMember()>
    Public Property ProductType() As String

    ''' <summary>
    ''' NumberOfShipments and NumberOfPieces are separate counts, and nothing here ties either one
    ''' to the parent Pickup's Shipments list.
    ''' </summary>
    <DataMember()>
    Public Property NumberOfShipments() As Integer

    <DataMember()>
    Public Property PackageType() As String

    <DataMember()>
    Public Property Payment() As String

    <DataMember()>
    Public Property ShipmentWeight As BusinessEntities.Weight

    <DataMember()>
    Public Property ShipmentVolume As BusinessEntities.Volume

    <DataMember()>
    Public Property NumberOfPieces() As Integer

    <DataMember()>
    Public Property CashAmount As BusinessEntities.Money

    <DataMember()>
    Public Property ExtraCharges As BusinessEntities.Money

    <DataMember()>
    Public Property ShipmentDimensions As BusinessEntities.Dimensions

    <DataMember()>
    Public Property Comments() As String

End Class


End Namespace
