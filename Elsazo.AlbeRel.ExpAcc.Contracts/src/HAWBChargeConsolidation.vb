''' <summary>
''' Mutable data holder tying a ChargeID and ChargeCode to an AccountID under a GroupBy and
''' GroupByValue pair, with a Calculated flag.
''' </summary>
Public Class HAWBChargeConsolidation
    Public Property ChargeID As Integer
    Public Property ChargeCode As String
    Public Property GroupBy As String
    Public Property GroupByValue As String
    Public Property AccountID As Integer
    Public Property Calculated As Boolean
    ''' <summary>
    ''' CalculatedOn is a nullable Date, so it can stay Nothing.
    ''' </summary>
    Public Property CalculatedOn As Date?
    Public Property TS As Date
    ''' <summary>
    ''' The explicit 0 matches the Integer default.
    ''' </summary>
    Public Property ID As Integer = 0
End Class
