''' <summary>
''' Property-only data record tying a HAWBID to an action date, EntityID, UserID and TS timestamp.
''' </summary>
Public Class AWBsCarriersManagementHistoryRecord

    Public Property HAWBID As Integer
    Public Property ActionDate As DateTime
    Public Property EntityID As Short
    Public Property UserID As String
    Public Property TS As DateTime
    Public Property ID As Integer

End Class
