''' <summary>
''' Describes a city by ID, country code and name, with its Serviceable flag.
''' </summary>
Public Class CollectionInvalidCityModel
    Public Property CityID As Integer

    Public Property CountryCode As String

    Public Property Name As String

    Public Property Serviceable As Boolean
End Class
