
''' <summary>
''' Plain pair of a subsegment code and a segment code.
''' </summary>
Public Class MarketSubsegment

    Public Property SubSegmentCode As String
    Public Property SegmentCode As String

End Class
