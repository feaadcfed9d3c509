' Plain carrier for one rate calculation: origin and destination address parts, account, charge
' and product details, weight and pickup date on one side, and the resulting amount, currency and
' used account rate on the other. It has no defaults, so strings start as Nothing.
Namespace BusinessEntities
    Public Class RateCalculationRecord
        Public Property AccountNumber As String
        Public Property DestEntity As String
        Public Property DestCountryCode As String
        Public Property DestCity As String
        Public Property ChargeCode As String
        Public Property DestZipCode As String
        Public Property DestState As String
        Public Property OriginEntity As String
        Public Property OriginCity As String
        Public Property OriginCountry As String
        Public Property OriginState As String
        Public Property OriginZipCode As String
        Public Property ProductType As String
        ''' <summary>
        ''' Nullable, so a missing weight stays distinct from zero; WeightUnit gives its unit.
        ''' </summary>
        Public Property Weight As Single?
        Public Property WeightUnit As String
        Public Property PickupDate As Date
        Public Property ProductGroup As String
        Public Property Amount As Double
        Public Property Currency As String
        Public Property UsedAccountRate As String
        Public Property RegistrationEntity As String

        Public Sub New()

        End Sub
    End Class
End Namespace
