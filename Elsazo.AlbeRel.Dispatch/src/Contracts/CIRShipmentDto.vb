' Holds one shipment record as a flat set of auto-implemented properties with no logic, covering
' shipper, consignee, third-party, origin, destination, commodity, weight and money details. Each
' property only stores what is assigned, so any validation or conversion belongs to the code that
' fills or reads an instance.
Imports System.ServiceModel
Imports System.ServiceModel.Web
Imports Elsazo.Core
Imports Elsazo.Core.Utils
Imports Elsazo.Core.Constants
Imports Elsazo.FMS.Routing.Contracts


Namespace Contracts
    ''' <summary>
    ''' No constructor is declared, so a new instance has every String as Nothing, every Integer,
    ''' Short, Byte and Single as 0, Skeleton as False, and each Nullable property without a value.
    ''' </summary>
    Public Class CIRShipmentDto
        Public Property DummyAWB As String
        Public Property Remarks As String
        Public Property Reference3 As String
        Public Property Reference2 As String
        Public Property Reference1 As String
        ''' <summary>
        ''' ThirdPartyTeamId and ThirdPartyId are plain Integer, so an id that was never set reads
        ''' as 0 and cannot be told apart from an explicit 0.
        ''' </summary>
        Public Property ThirdPartyTeamId As Integer
        Public Property ThirdPartyId As Integer
        Public Property ThirdPartyCountry As String
        Public Property ThirdPartyZip As String
        Public Property ThirdPartyState As String
        Public Property ThirdPartyCity As String
        Public Property ThirdPartyTel As String
        Public Property ThirdPartyAddress As String
        Public Property AlertedBy As String
        Public Property ThirdPartyName As String
        Public Property ThirdPartyReference As String
        Public Property ThirdPartyNumber As String
        Public Property ThirdParty As String
        Public Property DestCountry As String
        Public Property DestZipCode As String
        Public Property DestState As String
        Public Property DestCity As String
        Public Property ConsigneeTeamId As Integer
        Public Property ConsigneeId As Integer
        Public Property ConsigneeEmail As String
        Public Property ConsigneeFax As String
        Public Property ConsigneeTel As String
        Public Property ThirdPartyReference2 As String
        Public Property ConsigneeAddress As String
        ''' <summary>
        ''' AlertedDate can be left without a value, whereas TS, a plain Date, always holds a date
        ''' and reads as midnight on 1 January of year 1 when never assigned.
        ''' </summary>
        Public Property AlertedDate As Nullable(Of Date)
        Public Property TS As Date
        ''' <summary>
        ''' SourceId and WeightSource are Nullable(Of Byte), so a value that is set must fit in 0
        ''' through 255.
        ''' </summary>
        Public Property SourceId As Nullable(Of Byte)
        Public Property WeightSource As Nullable(Of Byte)
        Public Property ThirdPartyMobile As String
        Public Property ThirdPartyTel2 As String
        Public Property ConsigneeMobile As String
        Public Property ConsigneeTel2 As String
        Public Property ShipperMobile As String
        Public Property ShipperTel2 As String
        ''' <summary>
        ''' Scheme is a non-nullable Short, so it defaults to 0 and holds only -32768 through 32767.
        ''' </summary>
        Public Property Scheme As Short
        Public Property HandlingInformation As String
        Public Property AccountingInformation As String
        Public Property DueDate As Nullable(Of Date)
        Public Property CubeUnit As String
        ''' <summary>
        ''' Cube, ChargingWeight and Weight are nullable Single, so a missing measurement stays
        ''' distinct from 0; CubeUnit and Unit are free strings that the class does not check
        ''' against those numbers.
        ''' </summary>
        Public Property Cube As Nullable(Of Single)
        Public Property CustomsStatus As String
        Public Property AttnOf As String
        Public Property ConsigneeReference2 As String
        Public Property PaymentType As String
        Public Property CMT As String
        Public Property CommodityDescription As String
        Public Property CommodityCountryCode As String
        Public Property HAWBDimensions As String
        Public Property ChargingWeight As Nullable(Of Single)
        Public Property Unit As String
        Public Property Weight As Nullable(Of Single)
        ''' <summary>
        ''' As a Nullable(Of Short), PCS cannot hold a count above 32767.
        ''' </summary>
        Public Property PCS As Nullable(Of Short)
        Public Property ReceivedAt As String
        Public Property PickupBy As String
        Public Property PickupDate As Nullable(Of Date)
        Public Property SRNNo As String
        Public Property CollectionReference As String
        Public Property Skeleton As Boolean
        Public Property Services As String
        Public Property Type As String
        Public Property ProductGroup As String
        Public Property DestinationLocationCode As String
        Public Property OriginLocationCode As String
        ''' <summary>
        ''' BeyondDestination and BeyondOrigin are plain Byte, so they default to 0 and range from 0
        ''' to 255.
        ''' </summary>
        Public Property BeyondDestination As Byte
        Public Property BeyondOrigin As Byte
        Public Property Destination As String
        Public Property Origin As String
        Public Property AWB As String
        Public Property Id As Integer
        Public Property ForeignHAWBNumber As String
        Public Property ConsigneeName As String
        ''' <summary>
        ''' Customs is nullable, so an absent amount differs from 0, unlike CODValue, InsuranceValue
        ''' and CashValue further down.
        ''' </summary>
        Public Property Customs As Nullable(Of Single)
        Public Property CustomsCurrency As String
        Public Property ConsigneeReference As String
        Public Property ConsigneeNumber As String
        Public Property OriginCountry As String
        Public Property OriginZipCode As String
        Public Property OriginState As String
        Public Property OriginCity As String
        Public Property PrepaidRangeId As Integer
        Public Property ShipperTeamId As Integer
        Public Property ShipperId As Integer
        Public Property ShipperEmail As String
        Public Property ShipperFax As String
        Public Property ShipperTel As String
        Public Property CollectAmount As Nullable(Of Single)
        Public Property ShipperAddress As String
        Public Property ShipperName As String
        Public Property ShipperReference2 As String
        Public Property ShipperReference As String
        Public Property ShipperNumber As String
        Public Property AdditionalAmtDescription As String
        Public Property CODCurrency As String
        ''' <summary>
        ''' CODValue, InsuranceValue and CashValue are plain Single, so an unset amount reads as 0.
        ''' Each has its own currency string, and that string can remain Nothing even when the
        ''' amount is nonzero.
        ''' </summary>
        Public Property CODValue As Single
        Public Property InsuranceCurrency As String
        Public Property InsuranceValue As Single
        Public Property CashCurrency As String
        Public Property CashValue As Single
        Public Property CollectCurrency As String
        Public Property SentBy As String

    End Class

End Namespace
