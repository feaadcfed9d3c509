' Holds one city row with an integer ID, a country code and an optional state.
Imports Elsazo.ClientApps.[Lib].Framework

Namespace DataEntities
<TableInfo("Cities", "ID", True)>
Public Class CityRecord
    Public Property Name As String
    Public Property CountryCode As String
    Public Property StateId As Integer?
    Public Property ID As Integer
End Class
End Namespace
