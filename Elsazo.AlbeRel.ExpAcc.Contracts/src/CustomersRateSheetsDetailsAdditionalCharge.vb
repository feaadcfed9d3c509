''' <summary>
''' Stores a Single surcharge for a service string under a ratesheet details id, plus audit fields.
''' </summary>
Public Class CustomersRateSheetsDetailsAdditionalCharge
    Property ID() As Integer
    Property RatesheetDetailsID() As Integer
    Property Service() As String
    Property Surcharge() As Single
    Property CreatedBy() As String
    Property ModifiedBy() As String
    Property ModifiedDate() As Date
    Property TS() As Date
End Class
