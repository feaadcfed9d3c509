''' <summary>
''' Holds one schedule for a scheduled collection as plain auto-properties with no logic of their
''' own. Pickup times, collection days and dates are kept as unparsed strings, and the end and
''' last-scheduled dates may be Nothing.
''' </summary>
Public Class ScheduledCollectionsScheduleRecord
    Public Property ID As Integer
    Public Property ScheduledCollectionID As Integer
    Public Property Description As String
    Public Property Active As Boolean
    Public Property PickupReadyTime As String
    Public Property PickupLatestTime As String
    Public Property CollectionDays As String
    Public Property CollectionStartDate As DateTime
    Public Property CollectionEndDate As Nullable(Of DateTime)
    Public Property LastScheduledDate As Nullable(Of DateTime)
    Public Property TS As DateTime
    Public Property CollectionDates As String
End Class
