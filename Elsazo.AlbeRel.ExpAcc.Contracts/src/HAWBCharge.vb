''' <summary>
''' A mutable data carrier made only of auto-implemented properties with no logic of its own. It
''' groups a charge's amounts, currencies, parties, addresses, shipment measures and lock markers
''' with a set of detail records. Any validation, calculation or persistence happens in the code
''' that fills or reads an instance.
''' </summary>
Public Class HAWBCharge
    ''' <summary>
    ''' Details has no initializer, so it is Nothing on a new instance until a caller assigns a set.
    ''' Being a HashSet, it keeps no insertion order and ignores an added item that equals one
    ''' already present.
    ''' </summary>
    Public Property Details As HashSet(Of HAWBChargeDetails)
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
    ''' Byte properties hold only 0 through 255, so a wider value from a caller must be checked
    ''' before it is assigned here.
    ''' </summary>
    Public Property InvoicingFrequency As Byte
    Public Property AccountType As Byte
    Public Property TeamID As Integer
    Public Property PrepaidRangeID As Integer
    Public Property AffectedEntity As String
    Public Property Currency As String
    ''' <summary>
    ''' Decimal amount fields default to 0, so an amount that was never assigned cannot be told
    ''' apart from a real zero amount.
    ''' </summary>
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
    Public Property Status As Short
    Public Property Comment As String
    ''' <summary>
    ''' Nullable dates such as CalculatedOn stay Nothing until set, which lets a reader tell "not
    ''' yet set" from a real date. The non-nullable TransactionDate instead defaults to
    ''' Date.MinValue.
    ''' </summary>
    Public Property CalculatedOn As Date?
    Public Property RateSheetID As Integer
    Public Property RateSheetDetailsID As Integer
    ''' <summary>
    ''' TariffType is Byte?, so Nothing stays distinct from a tariff value of 0.
    ''' </summary>
    Public Property TariffType As Byte?
    Public Property SettledBy As String
    Public Property SettledDate As Date?
    Public Property TrialDate As Date?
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
    Public Property PickupDate As Date?
    Public Property Weight As Decimal
    Public Property ActualWeight As Decimal
    Public Property Unit As String
    ''' <summary>
    ''' Pieces is a Short, so a count above 32767 does not fit.
    ''' </summary>
    Public Property Pieces As Short
    Public Property Payment As String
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
    Public Property ModifiedDate As Date?
    Public Property CreatedBy As String
    Public Property TS As Date?
    ''' <summary>
    ''' Unlike the plain Decimal amounts above, CODValue is nullable, so an absent value reads as
    ''' Nothing rather than 0.
    ''' </summary>
    Public Property CODValue As Decimal?
    Public Property CODCurrency As String
    Public Property ForeignHAWBNumber As String
    ''' <summary>
    ''' Cube and InsuranceValue use Single?, binary floating point, so decimal fractions may not be
    ''' stored exactly, unlike the Decimal fields.
    ''' </summary>
    Public Property Cube As Single?
    Public Property CubeUnit As String
    Public Property Remarks As String
    Public Property AccountingInformation As String
    Public Property CollectionReference As String
    Public Property ShipperReference2 As String
    Public Property CommodityDescription As String
    Public Property DueDate As Date?
    Public Property ThirdPartyReference As String
    Public Property InsuranceValue As Single?
    Public Property InsuranceCurrency As String
    Public Property Reference1 As String
    Public Property Reference2 As String
    Public Property Reference3 As String
    Public Property OrderReference As String
    Public Property DeliveryCourierID As Integer
    Public Property ConsolDetails As String
    ''' <summary>
    ''' LockStatus and LockSource default to 0 and LockReference to Nothing when an instance is
    ''' created without setting them.
    ''' </summary>
    Public Property LockStatus As Byte
    Public Property LockSource As Byte
    Public Property LockReference As String

End Class
