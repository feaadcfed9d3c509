' Gathers the fields of one rate calculation: account, origin and destination location details,
' product and charge codes, weight, pickup date, piece count, services, an amount with its
' currency, and COD, insurance, collect and customs values. All members are auto-implemented
' properties with no logic. Unlike the other entities here, the class carries no DataContract
' attributes.
Namespace BusinessEntities
    Public Class PackRateCalculationRecord
#Region "Contructors"
        Public Sub New()
        End Sub
#End Region

#Region " Properties "

        Public Property AccountNumber As String
        Public Property AccountEntity As String
        Public Property DestEntity As String
        Public Property DestCountryCode As String
        Public Property DestCity As String
        Public Property DestZipCode As String
        Public Property DestState As String
        Public Property DestLocationCode As String
        Public Property OriginEntity As String
        Public Property OriginCity As String
        Public Property OriginCountry As String
        Public Property OriginState As String
        Public Property OriginZipCode As String
        Public Property OriginLocationCode As String
        Public Property ChargeCode As String
        Public Property ProductType As String
        ''' <summary>
        ''' A bare Double paired with the separate WeightUnit string; nothing links or converts the
        ''' two. Amount and the COD, insurance, collect and customs values follow the same pattern,
        ''' each with its own currency string.
        ''' </summary>
        Public Property Weight As Double
        Public Property WeightUnit As String
        ''' <summary>
        ''' Defaults to DateTime.MinValue when never set. The Double and Integer properties default
        ''' to 0 and the strings to Nothing.
        ''' </summary>
        Public Property PickupDate As DateTime
        Public Property ProductGroup As String
        Public Property NumberOfPieces As Integer
        Public Property Services As String
        Public Property Amount As Double
        Public Property Currency As String
        Public Property UsedAccountRate As String
        Public Property RegistrationEntity As String
        Public Property CODValue As Double
        Public Property CODCurrency As String
        Public Property InsuranceValue As Double
        Public Property InsuranceCurrency As String
        Public Property CollectValue As Double
        Public Property CollectCurrency As String
        Public Property CustomsValue As Double
        Public Property CustomsCurrency As String

#End Region

    End Class

End Namespace
