''' <summary>
''' ExpAcc Shipment which extends to the ac.shipments table
''' </summary>
Public Class ShipmentDto

#Region "ac.shipments"

    ''' <summary>
    ''' Every property is an auto-implemented get/set with no validation, so strings start as
    ''' Nothing rather than empty, and any column length or format limits are not checked here.
    ''' </summary>
    Public Property AWB As String
    Public Property Origin As String
    Public Property Destination As String
    Public Property OriginLocationCode As String
    Public Property DestinationLocationCode As String
    Public Property ProductGroup As String
    ''' <summary>
    ''' Integer fields such as this one and the Id fields further down default to 0 when unset, so a
    ''' new instance cannot tell a missing value from a real 0.
    ''' </summary>
    Public Property OwnerCompanyId As Integer
    Public Property Type As String
    Public Property Services As String
    Public Property ForeignHAWBNumber As String
    ''' <summary>
    ''' Nullable dates stay Nothing until assigned, so callers can test HasValue to learn whether a
    ''' date was recorded at all.
    ''' </summary>
    Public Property PickupDate As Nullable(Of DateTime)
    Public Property PickupBy As String
    Public Property ReceivedAt As String
    Public Property PCS As Integer
    ''' <summary>
    ''' Weight and ChargingWeight are nullable Single and can be Nothing, while the amounts below
    ''' are plain Single and read as 0 when never set.
    ''' </summary>
    Public Property Weight As Nullable(Of Single)
    Public Property WeightUnit As String
    Public Property ChargingWeight As Nullable(Of Single)
    Public Property HAWBDimensions As String
    Public Property CommodityCountryCode As String
    Public Property CommodityDescription As String
    Public Property CMT As String
    Public Property PaymentType As String
    Public Property SRNNo As String
    ''' <summary>
    ''' Each amount is paired with a separate currency string, and nothing in the class links or
    ''' checks the two, so an amount can be set while its currency stays Nothing.
    ''' </summary>
    Public Property Customs As Single
    Public Property CustomsCurrency As String
    Public Property CollectAmount As Single
    Public Property CollectCurrency As String
    Public Property CashValue As Single
    Public Property CashValueCurrency As String
    Public Property InsuranceValue As Single
    Public Property InsuranceCurrency As String
    Public Property CODValue As Single
    Public Property CODCurrency As String
    Public Property AdditionalAmtDescription As String
    Public Property ShipperNumber As String
    Public Property ShipperReference As String
    Public Property ShipperReference2 As String
    Public Property ShipperName As String
    Public Property SentBy As String
    Public Property ShipperAddress As String
    Public Property ShipperTel As String
    Public Property ShipperFax As String
    Public Property ShipperEmail As String
    Public Property OriginCity As String
    Public Property OriginState As String
    Public Property OriginZipCode As String
    Public Property OriginCountryCode As String
    Public Property ConsigneeNumber As String
    Public Property ConsigneeReference As String
    Public Property ConsigneeReference2 As String
    Public Property ConsigneeName As String
    Public Property AttnOf As String
    Public Property ConsigneeAddress As String
    Public Property ConsigneeTelephone As String
    Public Property ConsigneeFAX As String
    Public Property ConsigneeEmail As String
    Public Property DestCity As String
    Public Property DestState As String
    Public Property DestZipCode As String
    Public Property DestCountryCode As String
    Public Property ThirdParty As String
    Public Property ThirdPartyNumber As String
    Public Property ThirdPartyReference As String
    Public Property ThirdPartyReference2 As String
    Public Property ThirdPartyName As String
    Public Property ThirdPartyName2 As String
    Public Property ThirdPartyAddress As String
    Public Property ThirdPartyTel As String
    Public Property ThirdPartyCity As String
    Public Property ThirdPartyState As String
    Public Property ThirdPartyZipCode As String
    Public Property ThirdPartyCountryCode As String
    Public Property Reference1 As String
    Public Property Reference2 As String
    Public Property Reference3 As String
    Public Property Remarks As String
    Public Property AlertedBy As String
    Public Property AlertedDate As Nullable(Of DateTime)
    ''' <summary>
    ''' As a Byte this holds only 0 to 255, and converting a larger number into it raises an
    ''' OverflowException under Visual Basic's default overflow checking.
    ''' </summary>
    Public Property SourceID As Byte
    Public Property Cube As Single
    Public Property CubeUnit As String
    Public Property DueDate As Nullable(Of DateTime)
    Public Property AccountingInformation As String
    Public Property HandlingInformation As String
    Public Property ShipperTel2 As String
    Public Property ShipperMobile As String
    Public Property ConsigneeTel2 As String
    Public Property ConsigneeMobile As String
    Public Property ThirdPartyTel2 As String
    Public Property ThirdPartyMobile As String
    Public Property ThirdPartyContact As String
    Public Property Comments As String
    ''' <summary>
    ''' TransportType is also a Byte with the same 0 to 255 range as SourceID.
    ''' </summary>
    Public Property TransportType As Byte
    Public Property ManifestNumber As String
    Public Property ConsolGuid As Nullable(Of Guid)
    Public Property CollectionGuid As Nullable(Of Guid)
    ''' <summary>
    ''' Starts as an empty HashSet so callers can Add items right after construction without a null
    ''' check. The set keeps one entry per item that ShipmentItemDto's Equals and GetHashCode treat
    ''' as equal, and the public setter can still replace it with Nothing.
    ''' </summary>
    Public Property ShipmentItems As ICollection(Of ShipmentItemDto) = New HashSet(Of ShipmentItemDto)
    Public Property PayMethod As String
    Public Property Scheme As Integer
    Public Property ShipperId As Integer
    Public Property ShipperTeamId As Integer
    Public Property PrepaidRangeId As Integer
    Public Property ConsigneeId As Integer
    Public Property ThirdPartyId As Integer
    Public Property ThirdPartyEmail As String
    Public Property ConsigneeTeamId As Integer
    Public Property ThirdPartyTeamId As Integer
    Public Property BeyondOrigin As Integer
    Public Property BeyondDestination As Integer
    ''' <summary>
    ''' Int16 limits this to -32768 through 32767.
    ''' </summary>
    Public Property AddressVerification As Int16
    Public Property SRRStatus As Integer
    Public Property AccountingName As String
    Public Property AccountingNumber As String
    Public Property BagGuid As Nullable(Of Guid)
    Public Property CreatedBy As String
    Public Property CreatedDate As Nullable(Of DateTime)
    Public Property ModifiedBy As String
    Public Property ModifiedDate As Nullable(Of DateTime)
    Public Property CustomsReference As String
    Public Property CustomsStatus As String
    Public Property ErrDescription As String
    Public Property EntryType As String
    Public Property ExchangeRate As Nullable(Of Single)
    Public Property GoodsValue As Nullable(Of Single)
    Public Property GoodsValueCurrency As String
    ''' <summary>
    ''' A non-nullable Guid, so unlike ConsolGuid, CollectionGuid and BagGuid it can never be
    ''' Nothing. It shares its name with the Guid type used by those properties.
    ''' </summary>
    Public Property Guid As Guid
    Public Property GUILocked As Boolean
    ''' <summary>
    ''' These nullable Booleans have three states: Nothing, True and False. Nothing is distinct from
    ''' an explicit False.
    ''' </summary>
    Public Property InsuranceRequired As Nullable(Of Boolean)
    Public Property Perishable As Nullable(Of Boolean)
    ''' <summary>
    ''' Every new instance starts with Skeleton set to True. Apart from the two collections, it is
    ''' the only property here with an initializer.
    ''' </summary>
    Public Property Skeleton As Boolean = True
    Public Property SRRId As Nullable(Of Integer)
    Public Property SequenceType As String
    ''' <summary>
    ''' Coordinates are nullable Decimal, so Nothing marks a consignee with no stored position
    ''' rather than a point at zero.
    ''' </summary>
    Public Property ConsigneeLongitude As Nullable(Of Decimal)
    Public Property ConsigneeLatitude As Nullable(Of Decimal)

#End Region

    ''' <summary>
    ''' Sits outside the ac.shipments region. Like ShipmentItems, it begins as an empty HashSet of
    ''' ShipmentPropertyDto that is ready for Add.
    ''' </summary>
    Public Property Properties As ICollection(Of ShipmentPropertyDto) = New HashSet(Of ShipmentPropertyDto)

End Class
