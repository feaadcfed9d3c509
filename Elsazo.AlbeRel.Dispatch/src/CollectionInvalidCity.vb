' Plain data holder for a city entry keyed by country code, with an Arabic name and an active
' flag.
Imports Elsazo.Core.Base

Public Class CollectionInvalidCity
#Region "Public Properties"
    Public Property ID As Integer
    Public Property CountryCode As String
    Public Property City As String
    Public Property ArCityName As String
    Public Property TS As Date
    Public Property Active As Boolean
#End Region
End Class
