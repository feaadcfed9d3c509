''' <summary>
''' Catalog entry describing a property by name, value type, required flag and validation plugin
''' name, linked to its category.
''' </summary>
Public Class ShipmentPropertiesCatalog 
	Public Property Id As Short
	Property CategoryId As Short
	Property PropertyName As String
	Property Required As Boolean
	Property ValueType As String
	Property ValidationPluginName As String
	 Property Category As ShipmentPropertiesCatalogCategory
End Class 
