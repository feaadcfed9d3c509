''' <summary>
''' Holds one customer number range as plain read-write properties; no code here relates FromNumber,
''' ToNumber and Remaining to each other, ExpiryDate and TS are nullable, and Active and Blocked are
''' separate flags defaulting to False.
''' </summary>
Public Class CustomerHAWBRangeExtraDetail
    Public Property CustomerID As Integer
    Public Property ProductGroup As String
    Public Property FromNumber As Long
    Public Property ToNumber As Long
    Public Property ExpiryDate As Nullable(Of Date)
    Public Property Active As Boolean
    Public Property RangesDestinations As String
    Public Property CustomerNo As String
    Public Property Entity As String
    Public Property Blocked As Boolean
    Public Property BlockedReason As String
    Public Property Name As String
    Public Property RangeType As Byte
    Public Property TS As Nullable(Of Date)
    Public Property ID As Integer
    Public Property Remaining As Integer
End Class
