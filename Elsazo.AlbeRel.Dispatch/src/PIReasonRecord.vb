''' <summary>
''' Pairs a reason code with description text, a category, two Boolean flags and a timestamp, with
''' no validation.
''' </summary>
Public Class PIReasonRecord
    Public Property ReasonCode As String
    Public Property ReasonDescription As String
    Public Property Category As String
    Public Property Dicrepancy As Boolean
    Public Property TS As Date
    Public Property RequiresAction As Boolean
    Public Property FriendlyReasonDescription As String
End Class
