''' <summary>
''' Carries one record's data as public auto-implemented properties, with no methods, validation or
''' logic of its own, so every rule about which values are allowed lies with the code that fills or
''' reads it. The fields fall into parallel groups for shipper, consignee and third party, each with
''' a name, address, phones, city, state, zip, country and an Int32 ID and team ID. Monetary values
''' sit beside separate currency strings. The nullable properties can hold Nothing, so an unset
''' value stays apart from zero. CashValue, InsuranceValue, CODValue, Scheme and the ID fields are
''' not nullable and read 0 when never set, and TS reads Date's default value.
''' </summary>
Public Class AWBs

    Property ID As Int32
    Property AWB As String
    Property Origin As String
    Property Destination As String
    Property BeyondOrigin As Byte
    Property BeyondDestination As Byte
    Property OriginLocationCode As String
    Property DestinationLocationCode As String
    Property ProductGroup As String
    Property Type As String
    Property Services As String
    Property Skeleton As Boolean
    Property ForeignHAWBNumber As String
    Property CollectionReference As String
    Property PickupDate As Date?
    Property PickupBy As String
    Property ReceivedAt As String
    Property PCS As Int16?
    Property Weight As Single?
    Property Unit As String
    Property ChargingWeight As Single?
    Property HAWBDimensions As String
    Property CommodityCountryCode As String
    Property CommodityDescription As String
    Property CMT As String
    Property PaymentType As String
    Property SRNNo As String
    Property Customs As Single?
    Property CollectAmount As Single?
    Property CustomsCurrency As String
    Property CollectCurrency As String
    Property CashValue As Single
    Property CashCurrency As String
    Property InsuranceValue As Single
    Property InsuranceCurrency As String
    Property CODValue As Single
    Property CODCurrency As String
    Property AdditionalAmtDescription As String
    Property ShipperNumber As String
    Property ShipperReference As String
    Property ShipperReference2 As String
    Property ShipperName As String
    Property SentBy As String
    Property ShipperAddress As String
    Property ShipperTel As String
    Property ShipperFax As String
    Property ShipperEmail As String
    Property ShipperID As Int32
    Property ShipperTeamID As Int32
    Property PrepaidRangeID As Int32
    Property OriginCity As String
    Property OriginState As String
    Property OriginZipCode As String
    Property OriginCountry As String
    Property ConsigneeNumber As String
    Property ConsigneeReference As String
    Property ConsigneeReference2 As String
    Property ConsigneeName As String
    Property AttnOf As String
    Property ConsigneeAddress As String
    Property ConsigneeTel As String
    Property ConsigneeFax As String
    Property ConsigneeEmail As String
    Property ConsigneeID As Int32
    Property ConsigneeTeamID As Int32
    Property DestCity As String
    Property DestState As String
    Property DestZipCode As String
    Property DestCountry As String
    Property ThirdParty As String
    Property ThirdPartyNumber As String
    Property ThirdPartyReference As String
    Property ThirdPartyReference2 As String
    Property ThirdPartyName As String
    Property ThirdPartyAddress As String
    Property ThirdPartyTel As String
    Property ThirdPartyCity As String
    Property ThirdPartyState As String
    Property ThirdPartyZip As String
    Property ThirdPartyCountry As String
    Property ThirdPartyID As Int32
    Property ThirdPartyTeamID As Int32
    Property Reference1 As String
    Property Reference2 As String
    Property Reference3 As String
    Property Remarks As String
    Property AlertedBy As String
    Property AlertedDate As Date?
    Property SourceID As Byte?
    Property TS As Date
    Property Cube As Single?
    Property CubeUnit As String
    Property DueDate As Date?
    Property AccountingInformation As String

    Property HandlingInformation As String
    Property Scheme As Int16
    Property ShipperTel2 As String
    Property ShipperMobile As String
    Property ConsigneeTel2 As String
    Property ConsigneeMobile As String
    Property ThirdPartyTel2 As String
    Property ThirdPartyMobile As String
    Property CustomsStatus As String
    Property WeightSource As Byte?
    Property IsLocalized As Boolean?

End Class
