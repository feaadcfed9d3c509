''' <summary>
''' Key and value text attached to a shipment GUID and tagged with a category.
''' </summary>
Public Class ShipmentProperty
	Property Id As Integer
	Property ShipmentGUID As Guid
	Property [Key] As String
	Property [Value] As String
	Property CategoryID As Short 
	  Property Category As ShipmentPropertiesCatalogCategory
End Class 
