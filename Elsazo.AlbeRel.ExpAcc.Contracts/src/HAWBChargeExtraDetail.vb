''' <summary>
''' Holds one charge record with its account, amounts, rates, shipper and consignee details,
''' routing, weights, references and audit values, each as an auto-implemented property with public
''' get and set. It has no methods, validation or explicit constructor, so callers fill and read
''' every field directly. Any consistency between related values, such as an amount and its currency
''' or a weight and its unit, is left to them. Value-type properties that are not Nullable start at
''' zero or Date.MinValue, while strings and Nullable properties start as Nothing. So an unset
''' string or nullable field can be told apart from a set one, but an unset Integer or Decimal
''' cannot.
''' </summary>
Public Class HAWBChargeExtraDetail
    Public Property ID As Integer
    Public Property Entity As String
    Public Property ProductGroup As String
    Public Property ChargeCode As String
    Public Property AccountID As Integer
    Public Property TransactionDate As Date
    Public Property HAWBID As Integer
    Public Property AWB As String
    Public Property DocumentID As Integer
    ''' <summary>
    ''' Byte holds only 0 through 255, so a wider number outside that range cannot be stored here or
    ''' in the other Byte properties.
    ''' </summary>
    Public Property InvoicingFrequency As Byte
    Public Property AccountType As Byte
    Public Property TeamID As Integer
    Public Property PrepaidRangeID As Integer
    Public Property AffectedEntity As String
    Public Property Currency As String
    Public Property PrepaidAmount As Decimal
    Public Property Amount As Decimal
    Public Property OtherAmount1 As Decimal
    Public Property OtherAmount2 As Decimal
    Public Property OtherAmount3 As Decimal
    Public Property OtherAmount4 As Decimal
    Public Property OtherAmount5 As Decimal
    Public Property CashValue As Decimal
    Public Property AdditionalAmtDescription As String
    Public Property ExchangeRate As Decimal
    Public Property TaxRate As Decimal
    Public Property Customs As Decimal
    Public Property CustomsCurrency As String
    Public Property CollectAmount As Decimal
    Public Property CollectCurrency As String
    ''' <summary>
    ''' Status is a Short, so it is limited to -32768 through 32767.
    ''' </summary>
    Public Property Status As Short
    Public Property Comment As String
    ''' <summary>
    ''' Unlike TransactionDate, HasValue stays False here until a date is assigned, whereas
    ''' TransactionDate always holds some Date.
    ''' </summary>
    Public Property CalculatedOn As Nullable(Of Date)
    Public Property RateSheetID As Integer
    Public Property RateSheetDetailsID As Integer
    Public Property TariffType As Nullable(Of Byte)
    Public Property SettledBy As String
    Public Property SettledDate As Nullable(Of DateTime)
    Public Property TrialDate As Nullable(Of DateTime)
    Public Property ShipperReference As String
    Public Property Origin As String
    Public Property OriginLocationCode As String
    Public Property OriginCity As String
    Public Property OriginState As String
    Public Property OriginZipCode As String
    Public Property OriginCountry As String
    Public Property ShipperNumber As String
    Public Property ShipperName As String
    Public Property SentBy As String
    Public Property ShipperAddress As String
    Public Property ShipperTel As String
    Public Property ShipperFax As String
    Public Property Destination As String
    Public Property DestinationLocationCode As String
    Public Property ConsigneeReference As String
    Public Property ConsigneeName As String
    Public Property AttnOf As String
    Public Property ConsigneeAddress As String
    Public Property DestCity As String
    Public Property DestState As String
    Public Property DestZipCode As String
    Public Property DestCountry As String
    Public Property ConsigneeNumber As String
    Public Property Type As String
    Public Property Services As String
    Public Property PickupDate As Nullable(Of DateTime)
    Public Property Weight As Decimal
    Public Property ActualWeight As Decimal
    Public Property Unit As String
    Public Property Pieces As Short
    ''' <summary>
    ''' Payment holds at most one Char, not a string, and is Nothing until assigned.
    ''' </summary>
    Public Property Payment As Nullable(Of Char)
    Public Property PaymentType As String
    Public Property ThirdPartyNumber As String
    Public Property ThirdPartyEntity As String
    Public Property SourceID As Byte
    Public Property Route As String
    Public Property ExEntity As String
    Public Property Linehauler As String
    Public Property BeyondOrigin As Byte
    Public Property BeyondDestination As Byte
    Public Property GroupBy As String
    Public Property ModifiedBy As String
    Public Property ModifiedDate As Nullable(Of Date)
    Public Property CreatedBy As String
    Public Property TS As Nullable(Of Date)
    Public Property CODValue As Nullable(Of Decimal)
    Public Property CODCurrency As String
    Public Property ForeignHAWBNumber As String
    ''' <summary>
    ''' Cube and InsuranceValue are Nullable(Of Single), which is binary floating point, unlike the
    ''' Decimal amounts; a value such as 0.1 is therefore stored only approximately.
    ''' </summary>
    Public Property Cube As Nullable(Of Single)
    Public Property CubeUnit As String
    Public Property Remarks As String
    Public Property AccountingInformation As String
    Public Property CollectionReference As String

    Public Property ShipperReference2 As String
    Public Property CommodityDescription As String
    Public Property DueDate As Nullable(Of Date)
    Public Property ThirdPartyReference As String
    Public Property InsuranceValue As Nullable(Of Single)
    Public Property InsuranceCurrency As String
    Public Property Reference1 As String
    Public Property Reference2 As String
    Public Property Reference3 As String
    Public Property OrderReference As String
End Class
