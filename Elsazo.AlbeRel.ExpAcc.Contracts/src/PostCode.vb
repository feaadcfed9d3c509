''' <summary>
''' Plain data holder for a post code entry, keyed by ID and linked to a city through CityID, with
''' no validation or logic.
''' </summary>
Public Class PostCode

    Public Property ID As Integer
    Public Property CityID As Integer
    Public Property CountryCode As String
    Public Property PostCodeFrom As String
    Public Property PostCodePrefix As String
    Public Property PostCodeSufix As String
    Public Property PostCodeTo As String

End Class
