' Maps a CitiesCorrections row that pairs an invalid city name with a valid one for a country; its
' strings start empty rather than Nothing.
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities
    <TableInfo("CitiesCorrections", "ID", True)>
    Public Class CityCorrection

        Public Property ID As Integer = 0
        Public Property CountryCode As String = String.Empty
        Public Property InvalidCityName As String = String.Empty
        Public Property ValidCityName As String = String.Empty
        Public Property Type As Integer = 0
    End Class
End Namespace
