''' <summary>
''' One property of a ShipmentDto (its Properties set). No caller reads a member yet, so none is
''' declared.
''' </summary>
Public Class ShipmentPropertyDto
End Class
