' Says whether a shipment log search treats its input as a number or as text.
Namespace Enums
    Public Enum ShipmentLogSearchByType
        Number = 1
        Text = 2
    End Enum
End Namespace
