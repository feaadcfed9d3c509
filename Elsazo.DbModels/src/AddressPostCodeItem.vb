''' <summary>
''' Plain data holder with public fields for one post-code entry: country, city, state, location,
''' company and service attributes, with no logic.
''' </summary>
Public Class AddressPostCodeItem
	Public CountryCode As String
	Public CityName As String
	Public StateName As String
	Public LocationCode As String
	Public CompanyCode As String
	Public ServiceLevel As Byte
	Public ProductGroups As String
	Public ProductTypes As String
	Public ServiceMode As String
End Class
