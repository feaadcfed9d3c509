''' <summary>
''' Result holder with a Failed flag, a FailedReason text and a Status string.
''' </summary>
Public Class ReReoutedHawbResponse

    Public Property Failed As Boolean
    Public Property FailedReason As String
    Public Property Status As String

End Class
