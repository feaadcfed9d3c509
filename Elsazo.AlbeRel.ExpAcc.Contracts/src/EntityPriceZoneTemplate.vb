''' <summary>
''' An entity's price zone template, as IEntitiesPriceZonesService gets and saves it. No caller reads a member of it yet.
''' </summary>
Public Class EntityPriceZoneTemplate
End Class
