''' <summary>
''' An entity's price zone, as IEntitiesPriceZonesService.Search returns it. No caller reads a member of it yet.
''' </summary>
Public Class EntityPriceZone
End Class
