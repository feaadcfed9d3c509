''' <summary>
''' Plain record of a segment: code, description, active flag, audit fields and a TS timestamp;
''' ModifiedDate may be absent, TS may not.
''' </summary>
Public Class MarketSegment

    Public Property SegmentCode As String
    Public Property SegmentDescription As String
    Public Property Active As Boolean
    Public Property ModifiedBy As String
    Public Property ModifiedDate As Nullable(Of DateTime)
    Public Property CreatedBy As String
    Public Property TS As DateTime
End Class
