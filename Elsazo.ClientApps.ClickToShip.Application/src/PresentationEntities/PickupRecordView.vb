Namespace PresentationEntities
''' <summary>
''' A pickup as the pickups grid shows it, with the country's name and "Scheduled" or "Cancelled".
''' </summary>
Public Class PickupRecordView
    Inherits Elsazo.ClientApps.ClickToShip.Lib.DataEntities.PickupRecord

    Public Property PickupCountryName As String

    Public Property Status As String

End Class
End Namespace
