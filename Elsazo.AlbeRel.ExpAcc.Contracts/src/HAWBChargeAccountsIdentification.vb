''' <summary>
''' Plain data holder with an integer ID and AccountID plus string fields for payment type, origin,
''' destination, two entities, charge code and suppliers; it has no behavior.
''' </summary>
Public Class HAWBChargeAccountsIdentification
    Public Property ID As Integer
    Public Property PaymentType As String
    Public Property Origin As String
    Public Property Destination As String
    Public Property ThirdPartyEntity As String
    Public Property ChargingEntity As String
    Public Property ChargeCode As String
    Public Property Suppliers As String
    Public Property AccountID As Integer
End Class
