''' <summary>
''' Represents an instance of Quote quotation.
''' </summary>
Public Class Quotation

    ''' <summary>
    ''' Gets or sets the ID of the quotation.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Integer.
    ''' </value>
    Public Property ID() As Int32

    ''' <summary>
    ''' Gets or sets the quotation reference
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    ''' <remarks>
    ''' The quotation reference.
    ''' </remarks>
    Public Property QuotationReference() As String


    ''' <summary>
    ''' Gets or sets the entity.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    ''' <remarks>
    ''' The quotation entity
    ''' </remarks>
    Public Property Entity() As String

    ''' <summary>
    ''' Gets or sets the Product Group.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property ProductGroup() As String

    ''' <summary>
    ''' Gets or sets the Charge Code.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property ChargeCode() As String

    ''' <summary>
    ''' Gets or sets the Account ID.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Int32.
    ''' </value>
    Public Property AccountID() As Int32

    ''' <summary>
    ''' Gets or sets the Transaction Date.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Date.
    ''' </value>
    Public Property TransactionDate() As Date

    ''' <summary>
    ''' Gets or sets the HAWB ID.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Int32.
    ''' </value>
    Public Property HAWBID() As Int32


    ''' <summary>
    ''' Gets or sets the AWB.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property AWB() As String

    ''' <summary>
    ''' Gets or sets the Account Type.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Byte.
    ''' </value>
    Public Property AccountType() As Byte

    ''' <summary>
    ''' Gets or sets the Affected Entity.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property AffectedEntity() As String

    ''' <summary>
    ''' Gets or sets the Currency.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property Currency() As String

    ''' <summary>
    ''' Gets or sets the Prepaid Amount.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Decimal.
    ''' </value>
    Public Property PrepaidAmount() As Decimal

    ''' <summary>
    ''' Gets or sets the Amount.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Decimal.
    ''' </value>
    Public Property Amount() As Decimal


    ''' <summary>
    ''' Gets or sets the Other Amount 1.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Decimal.
    ''' </value>
    Public Property OtherAmount1() As Decimal

    ''' <summary>
    ''' Gets or sets the Other Amount 2.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Decimal.
    ''' </value>
    Public Property OtherAmount2() As Decimal

    ''' <summary>
    ''' Gets or sets the Other Amount 3.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Decimal.
    ''' </value>
    Public Property OtherAmount3() As Decimal

    ''' <summary>
    ''' Gets or sets the Other Amount 4.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Decimal.
    ''' </value>
    Public Property OtherAmount4() As Decimal

    ''' <summary>
    ''' Gets or sets the Other Amount 5.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Decimal.
    ''' </value>
    Public Property OtherAmount5() As Decimal

    ''' <summary>
    ''' Gets or sets the Cash Value.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Decimal.
    ''' </value>
    Public Property CashValue() As Decimal

    ''' <summary>
    ''' Gets or sets the Additional Amount Description.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property AdditionalAmtDescription() As String

    ''' <summary>
    ''' Gets or sets the Exchange Rate.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Decimal.
    ''' </value>
    Public Property ExchangeRate() As Decimal

    ''' <summary>
    ''' Gets or sets the Tax Rate.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Decimal.
    ''' </value>
    Public Property TaxRate() As Decimal

    ''' <summary>
    ''' Gets or sets the Collect Amount.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Decimal.
    ''' </value>
    Public Property CollectAmount() As Decimal

    ''' <summary>
    ''' Gets or sets the Collect Currency.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property CollectCurrency() As String

    ''' <summary>
    ''' Gets or sets the Status.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Int16.
    ''' </value>
    Public Property Status() As Int16

    ''' <summary>
    ''' Gets or sets the Comment.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property Comment() As String

    ''' <summary>
    ''' Gets or sets the Date when Calculated.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Date.
    ''' </value>
    Public Property CalculatedOn() As Date?

    ''' <summary>
    ''' Gets or sets the RateSheet ID.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Integer.
    ''' </value>
    Public Property RateSheetID() As Integer


    ''' <summary>
    ''' Gets or sets the RateSheet Details ID.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Integer.
    ''' </value>
    Public Property RateSheetDetailsID() As Integer


    ''' <summary>
    ''' Gets or sets the Tariff Type.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Byte.
    ''' </value>
    Public Property TariffType() As Byte?

    ''' <summary>
    ''' Gets or sets the Shipper Reference.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property ShipperReference() As String

    ''' <summary>
    ''' Gets or sets the Origin.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property Origin() As String

    ''' <summary>
    ''' Gets or sets the Origin location code.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property OriginLocationCode() As String

    ''' <summary>
    ''' Gets or sets the Origin City.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property OriginCity() As String

    ''' <summary>
    ''' Gets or sets the Origin State.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property OriginState() As String

    ''' <summary>
    ''' Gets or sets the Origin zip code.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property OriginZipCode() As String

    ''' <summary>
    ''' Gets or sets the Origin Country.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property OriginCountry() As String

    ''' <summary>
    ''' Gets or sets the Shipper Number.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property ShipperNumber() As String

    ''' <summary>
    ''' Gets or sets the Shipper Name.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property ShipperName() As String

    ''' <summary>
    ''' Gets or sets who Sent the Product.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property SentBy() As String

    ''' <summary>
    ''' Gets or sets the Shipper Address.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property ShipperAddress() As String

    ''' <summary>
    ''' Gets or sets the Destination.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property Destination() As String

    ''' <summary>
    ''' Gets or sets the Destination Location Code.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property DestinationLocationCode() As String

    ''' <summary>
    ''' Gets or sets the Consignee Reference.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property ConsigneeReference() As String

    ''' <summary>
    ''' Gets or sets the Consignee Name.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property ConsigneeName() As String

    ''' <summary>
    ''' Gets or sets the Consignee's attention.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property AttnOf() As String

    ''' <summary>
    ''' Gets or sets the Consignee Address.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property ConsigneeAddress() As String

    ''' <summary>
    ''' Gets or sets the Destination City.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property DestCity() As String


    ''' <summary>
    ''' Gets or sets the Destination State.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property DestState() As String

    ''' <summary>
    ''' Gets or sets the Destination Zip Code.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property DestZipCode() As String


    ''' <summary>
    ''' Gets or sets the Destination Country.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property DestCountry() As String


    ''' <summary>
    ''' Gets or sets the Consignee Number.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property ConsigneeNumber() As String

    ''' <summary>
    ''' Gets or sets the Type of Physical Goods.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property Type() As String

    ''' <summary>
    ''' Gets or sets the Services Needed.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property Services() As String

    ''' <summary>
    ''' Gets or sets the Pickup Date.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Date.
    ''' </value>
    Public Property PickupDate() As Date?

    ''' <summary>
    ''' Gets or sets the Weight.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Decimal.
    ''' </value>
    Public Property Weight() As Decimal


    ''' <summary>
    ''' Gets or sets the ActualWeight.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Decimal.
    ''' </value>
    Public Property ActualWeight() As Decimal


    ''' <summary>
    ''' Gets or sets the Unit.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property Unit() As String


    ''' <summary>
    ''' Gets or sets the Number of pieces.
    ''' </summary>
    ''' <value>
    ''' The type of the value is short.
    ''' </value>
    Public Property Pieces() As Int16

    ''' <summary>
    ''' Gets or sets the Payment.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Char.
    ''' </value>
    Public Property Payment() As Char?

    ''' <summary>
    ''' Gets or sets the PaymentType.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property PaymentType() As String

    ''' <summary>
    ''' Gets or sets the Route.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property Route() As String

    ''' <summary>
    '''  Gets or sets the ExEntity.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property ExEntity() As String


    ''' <summary>
    ''' Gets or sets the Linehauler.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property Linehauler() As String

    ''' <summary>
    ''' Gets or sets if Beyond Origin.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Byte.
    ''' </value>
    Public Property BeyondOrigin() As Byte

    ''' <summary>
    ''' Gets or sets if Beyond Destination.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Byte.
    ''' </value>
    Public Property BeyondDestination() As Byte

    ''' <summary>
    ''' Gets or sets the Group By option.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property GroupBy() As String

    ''' <summary>
    ''' Gets or sets the Modified By.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property ModifiedBy() As String

    ''' <summary>
    ''' Gets or sets the date when data was modified.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Date.
    ''' </value>
    Public Property ModifiedDate() As Date?

    ''' <summary>
    ''' Gets or sets Created By.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property CreatedBy() As String

    ''' <summary>
    ''' Gets or sets the Timestamp.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Date.
    ''' </value>
    Public Property TS() As Date?

    ''' <summary>
    ''' Gets or sets the Cash On Delivery Value.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Decimal.
    ''' </value>
    Public Property CODValue() As Decimal?

    ''' <summary>
    ''' Gets or sets the Cash On Delivery Currency
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property CODCurrency() As String

    ''' <summary>
    ''' Gets or sets the Cube.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Single.
    ''' </value>
    Public Property Cube() As Single?

    ''' <summary>
    ''' Gets or sets the Cube Unit.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property CubeUnit() As String


    ''' <summary>
    ''' Gets or sets the inserted remarks.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property Remarks() As String

    ''' <summary>
    ''' Gets or sets the Commodity Description.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property CommodityDescription() As String

    ''' <summary>
    ''' Gets or sets Due Date.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Date.
    ''' </value>
    Public Property DueDate() As Date?


    ''' <summary>
    ''' Gets or sets Reference 1
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property Reference1() As String

    ''' <summary>
    ''' Gets or sets Reference 2
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property Reference2() As String

    ''' <summary>
    ''' Gets or sets Reference 3
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property Reference3() As String

    ''' <summary>
    ''' Gets or sets Insurance Value.
    ''' </summary>
    ''' <value>
    ''' The type of the value is Decimal.
    ''' </value>
    Public Property InsuranceValue() As Decimal

    ''' <summary>
    ''' Gets or sets Insurance Currency.
    ''' </summary>
    ''' <value>
    ''' The type of the value is String.
    ''' </value>
    Public Property InsuranceCurrency() As String


End Class
