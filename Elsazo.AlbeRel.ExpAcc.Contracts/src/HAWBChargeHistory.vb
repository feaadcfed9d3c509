''' <summary>
''' Data holder linking a ChargeID to a UserID, with two comment fields, a TotAmount held as Single
''' and a timestamp.
''' </summary>
Public Class HAWBChargeHistory
    Public Property ID As Integer
    Public Property ChargeID As Integer
    Public Property UserID As String
    Public Property Comments As String
    Public Property Comments2 As String
    Public Property TotAmount As Single
    Public Property TS As Date
End Class
