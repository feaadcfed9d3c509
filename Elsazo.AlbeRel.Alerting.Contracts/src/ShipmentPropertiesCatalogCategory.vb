''' <summary>
''' Named category with collections of its shipment property values and catalog entries.
''' </summary>
Public Class ShipmentPropertiesCatalogCategory 
	Public Property Id As Short
	Property Name As String
	Property Description As String
	Property Properties As ICollection(Of ShipmentProperty)
	Property Catalogs As ICollection(Of ShipmentPropertiesCatalog)
End Class 
