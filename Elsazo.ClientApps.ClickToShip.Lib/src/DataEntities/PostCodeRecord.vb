' Maps a PostCodes row that places a post code range, PostCodeFrom to PostCodeTo with
' PostCodePrefix and PostCodeSufix, under a country, city, service area and location code.
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities

    <TableInfoAttribute("PostCodes", "ID", True)>
    Public Class PostCodeRecord

        Public Property CountryCode As String
        Public Property CityID As Integer
        Public Property ServiceAreaID As Integer
        Public Property PostCodePrefix As String
        Public Property PostCodeFrom As String
        Public Property PostCodeTo As String
        Public Property PostCodeSufix As String
        Public Property LocationCode As String
    End Class

End Namespace
