''' <summary>
''' Holds one discount definition as auto-properties. Percentage and ApplyOver are Single, so they
''' carry binary floating-point rounding. ModifiedDate and TS are non-nullable Date and read as
''' Date.MinValue when never set.
''' </summary>
Public Class EntityDiscount
#Region "properties"
    Public Property ID As Int32
    Public Property Entity As String
    Public Property ProductGroup As String
    Public Property Reference As String
    Public Property Description As String
    Public Property ApplyTo As String
    Public Property Percentage As Single
    Public Property ApplyOver As Single
    Public Property DiscountClass As String
    Public Property Active As Boolean
    Public Property CreatedBy As String
    Public Property ModifiedBy As String
    Public Property ModifiedDate As Date
    Public Property TS As Date
#End Region
End Class
