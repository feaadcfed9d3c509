' Describes one history entry for a collection. It is keyed by an integer ID and linked to its
' collection by GUID. It records status, condition and reason codes with their descriptions, the
' acting user, comments and two timestamps.
Imports System


Public Class CollectionHistoryDetail

    Public Property ID As Integer

    Public Property CollectionGUID As Guid

    Public Property PINumber As String

    Public Property ReasonCode As String

    Public Property ActionDate As DateTime

    Public Property Entity As String

    Public Property StatusCodeDescription As String

    Public Property ConditionDescription As String

    Public Property ConditionCode As String

    Public Property ReasonDescription As String

    Public Property StatusCode As String

    ''' <summary>
    ''' Nullable, so an entry can have no branch at all; check HasValue before reading Value.
    ''' </summary>
    Public Property BranchID As Nullable(Of Integer)

    ''' <summary>
    ''' Stored as a raw Byte rather than an enum, so only 0 through 255 fit, and nothing here
    ''' restricts which of those values are meaningful.
    ''' </summary>
    Public Property Source As Byte

    Public Property Comments1 As String

    Public Property Comments2 As String

    Public Property UserID As String

    Public Property TS As DateTime

End Class
