''' <summary>
''' Data holder linking a HAWBID and a MAWBID to a charge code, with Decimal amounts, a charging
''' weight, an exchange rate and a base amount, plus entity and currency.
''' </summary>
Public Class HAWBMAWBCharge
    Public Property HAWBID As Integer
    Public Property MAWBID As Integer
    Public Property ChargeCode As String
    Public Property Amount As Decimal
    Public Property ChargingWeight As Decimal
    Public Property ActualAmount As Decimal
    Public Property Entity As String
    Public Property Currency As String
    Public Property ExchangeRate As Decimal
    Public Property BaseAmount As Decimal
End Class
