''' <summary>
''' A destination row holding RateSheetID, with destination and origin codes and their zone
''' identifiers and values all stored as strings.
''' </summary>
Public Class RateSheetDestination

    Public Property Id As Integer
    Public Property RateSheetID As Integer
    Public Property DestinationCode As String
    Public Property ZoneIdentifier As String
    Public Property ZoneValue As String
    Public Property OriginCode As String
    Public Property OriginZoneIdentifier As String
    Public Property OriginZoneValue As String

End Class
