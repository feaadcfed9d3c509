''' <summary>
''' Property-only record of text fields keyed by an integer HAWBID and stamped with UserID and TS;
''' it holds no logic.
''' </summary>
Public Class AWBsCarriersManagementRecord

    Public Property HAWBID As Integer
    Public Property AWB As String
    Public Property Origin As String
    Public Property ProductGroup As String
    Public Property ForeignHAWBNumber As String
    Public Property CarrierName As String
    Public Property UserID As String
    Public Property TS As DateTime

End Class
