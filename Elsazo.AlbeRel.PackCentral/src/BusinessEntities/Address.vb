Imports System.Runtime.Serialization

Namespace BusinessEntities

''' <summary>
''' A party's, pickup's or suggested address as the packing service passes it (Party.PartyAddress,
''' Pickup.PickupAddress, ProcessedAddress.SuggestedAddresses, ValidateAddress, ScheduleDelivery).
''' No caller reads a member of it yet.
''' </summary>
<DataContract()>
Public Class Address

End Class

End Namespace
