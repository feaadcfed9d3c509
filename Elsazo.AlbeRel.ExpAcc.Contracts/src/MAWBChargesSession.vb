''' <summary>
''' Pairs a GUID with a user ID and a Long MAWBID, nothing more.
''' </summary>
Public Class MAWBChargesSession
    Public Property GUID As Guid
    Public Property UserID As String
    Public Property MAWBID As Long
End Class
