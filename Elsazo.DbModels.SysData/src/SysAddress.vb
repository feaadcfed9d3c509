''' <summary>
''' Holds one postal and contact address as plain settable properties with no logic of its own.
''' Location is kept twice: as key values (CountryCode, nullable CityId, StateName) and as
''' SysCountry, SysCity and SysCountryState references, plus an optional SysGeoPosition. Each side
''' is set on its own, with nothing here linking a key to its reference. Phones, faxes and emails
''' use fixed numbered slots, and each phone and fax has its own description string.
''' </summary>
Public Class SysAddress
    Public Property Id As Integer
    Public Property CountryCode As String
    Public Property Country As SysCountry
    Public Property CityId As Int32?
    Public Property City As SysCity
    Public Property StateName As String
    Public Property State As SysCountryState
    Public Property GeoPosition As SysGeoPosition
    Public Property Line1 As String
    Public Property Line2 As String
    Public Property Line3 As String
    Public Property PostCode As String
    Public Property Building As String
    Public Property Description As String
    Public Property Floor As String
    Public Property Appartment As String
    Public Property Telephone As String
    Public Property TelephoneDesc As String
    Public Property Telephone2 As String
    Public Property Telephone2Desc As String
    Public Property Telephone3 As String
    Public Property Telephone3Desc As String
    Public Property Telephone4 As String
    Public Property Telephone4Desc As String
    Public Property Fax As String
    Public Property FaxDesc As String
    Public Property Fax2 As String
    Public Property Fax2Desc As String
    Public Property Email As String
    Public Property Email2 As String
    Public Property Email3 As String
End Class
