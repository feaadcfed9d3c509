''' <summary>
''' Describes a shipment service; combination restrictions are kept as raw strings, not parsed here.
''' </summary>
Public Class ShipmentService
    Public Property ID As Integer
    Public Property Prod_Group As String
    Public Property Service As String
    Public Property ServiceName As String
    Public Property CannotbeCombinedWSrv As String

    Public Property CannotBeCombinedWProd As String
End Class
