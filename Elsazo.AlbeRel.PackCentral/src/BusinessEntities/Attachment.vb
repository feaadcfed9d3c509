Imports System.Runtime.Serialization

Namespace BusinessEntities

''' <summary>
''' A document attached to a shipment or pickup (Shipment.Attachments, Pickup.Attachments). No
''' caller reads a member of it yet.
''' </summary>
<DataContract()>
Public Class Attachment

End Class

End Namespace
