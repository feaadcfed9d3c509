''' <summary>
''' Property-only record keyed by an integer ID, with text fields per Country and Entity and a
''' ShieldService flag; it validates nothing itself.
''' </summary>
Public Class CommodityValidationRecord


    Public Property ID As Integer

    Public Property Country As String
    Public Property Entity As String
    Public Property AllowedCommodities As String
    Public Property CommoditySpecification As String
    Public Property CommodityTransitTime As String
    Public Property ShieldService As Boolean

End Class
