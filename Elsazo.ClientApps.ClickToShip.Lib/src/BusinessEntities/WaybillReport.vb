' Flat set of values bound to a printed waybill: shipper and recipient details, shipment codes,
' weights, payment and customs fields, and commercial invoice data. Most members are plain
' auto-properties filled by the caller. Two read-only properties merge three address lines into
' one block, and UnitPrice keeps a Double behind a String. Weights, customs and COD values are
' held as text, so their formatting is left to whoever fills them.
Imports Elsazo.ClientApps.ClickToShip.Lib.Shipment

Namespace BusinessEntities

    Public Class WaybillReport


        Public Property CityWithPostCode As String
        Public Property ShipperAccountNumber As String
        Public Property ShipperReference As String
        Public Property ManifestID As Integer
        Public Property ShipperName As String
        Public Property CustomsValue As String
        Public Property WaybillNumber As String
        Public Property ShipperPhone As String
        Public Property ShipperCompany As String
        Public Property ShipperDepartment As String
        Public Property ShipperAddressLine1 As String
        Public Property ShipperAddressLine2 As String
        Public Property ShipperAddressLine3 As String
        ''' <summary>
        ''' Joins the three shipper address lines with CRLF and drops the empty ones; a line that is
        ''' Nothing joins as empty text.
        ''' </summary>
        Public ReadOnly Property ShipperAddress As String
            Get
                ' The first pass, in multiline mode, deletes each blank or whitespace-only line
                ' together with the break after it; the second collapses any run of CRLFs into
                ' one. For example, lines "12 Main St", "" and "Apt 3" join as "12 Main
                ' St\r\n\r\nApt 3" and come out as "12 Main St\r\nApt 3". When the last line is
                ' empty the result keeps its final CRLF.
                Return Text.RegularExpressions.Regex.Replace(Text.RegularExpressions.Regex.Replace(_ShipperAddressLine1 & vbCrLf & ShipperAddressLine2 & vbCrLf & ShipperAddressLine3, "^\s*$[\r\n]*", String.Empty, Text.RegularExpressions.RegexOptions.Multiline), "(\r\n){2,}", vbCrLf)
            End Get
        End Property
        Public Property ShipperFax As String
        Public Property ShipperCity As String
        Public Property ShipperState As String
        Public Property ShipperZipCode As String
        ''' <summary>
        ''' Unlike DeliveredOn, ManifestTS, ShipmentDate, PrintedDate and InvoiceDate are plain Date
        ''' values and read as Date's default when never set.
        ''' </summary>
        Public Property ManifestTS As Date
        Public Property ShipperCountry As String
        Public Property RecipientReference As String
        Public Property RecipientName As String
        Public Property Recipientphone1 As String
        Public Property Recipientphone2 As String
        Public Property RecipientFax As String
        Public Property RecipientDepartment As String
        Public Property RecipientAddressLine1 As String
        Public Property RecipientAddressLine2 As String
        Public Property RecipientAddressLine3 As String
        ''' <summary>
        ''' Same two-pass merge as ShipperAddress, applied to the three recipient address lines.
        ''' </summary>
        Public ReadOnly Property RecipientAddress As String
            Get
                Return Text.RegularExpressions.Regex.Replace(Text.RegularExpressions.Regex.Replace(_RecipientAddressLine1 & vbCrLf & RecipientAddressLine2 & vbCrLf & RecipientAddressLine3, "^\s*$[\r\n]*", String.Empty, Text.RegularExpressions.RegexOptions.Multiline), "(\r\n){2,}", vbCrLf)
            End Get
        End Property
        Public Property RecipientCity As String
        Public Property RecipientState As String
        Public Property RecipientCountry As String
        Public Property RecipientZipCode As String
        Public Property ShipmentDate As Date
        Public Property WaybillReference As String
        Public Property OriginCode As String
        Public Property DestinationCode As String
        Public Property NumberOfPieces As Double
        Public Property CurrentPiece As Double
        Public Property ShipmentWeight As String
        Public Property ShipmentChargeableWeight As String
        Public Property ShipmentWeightUnit As String
        Public Property DescriptionOfGoods As String
        Public Property CustomsCurrency As String
        Public Property ProductGroup As String
        Public Property ProductType As String
        Public Property PaymentMethod As String
        Public Property CODValue As String
        Public Property CODCurrency As String

        Public Property RecipientNumber As String

        Public Property ShipmentServices As String
        Public Property ChargeableWeight As String
        Public Property PrintedDate As Date
        Public Property Cash As Boolean
        Public Property InvoiceNo As Integer

        ''' <summary>
        ''' From Manifest Table
        ''' </summary>
        Public Property ExportReason As String

        ''' <summary>
        ''' From Manifest Table
        ''' </summary>
        Public Property InvoiceCurrency As String

        ''' <summary>
        ''' From Manifest Table
        ''' </summary>
        Public Property InvoiceDate As Date

        ''' <summary>
        ''' From Manifest Table
        ''' </summary>
        Public Property CommericalInvoiceDescription As String

        ''' <summary>
        ''' From Manifest Table
        ''' </summary>
        Public Property Quantity As Integer
        ''' <summary>
        ''' From Manifest Table
        ''' </summary>
        Public Property UnitType As String

        ''' <summary>
        ''' Backing value for UnitPrice; it starts at zero, so reading before any set gives "0".
        ''' </summary>
        Private _UnitPrice As Double
        ''' <summary>
        ''' Exposed as text but stored as a number, so a round trip normalizes the format: setting
        ''' "12.50" stores 12.5 and reads back "12.5". CDbl and CStr follow the current culture for
        ''' the decimal separator.
        ''' </summary>
        Public Property UnitPrice As String
            Get
                Return CStr(_UnitPrice)
            End Get
            Set(value As String)
                ' Text that CDbl cannot convert throws here and leaves the previous value in
                ' place.
                _UnitPrice = CDbl(value)
            End Set
        End Property
        ''' <summary>
        ''' From Manifest Table
        ''' </summary>
        Public Property ManifestCountry As String

        ''' <summary>
        ''' From Manifest Table
        ''' </summary>
        Public Property LastUpdate As String
        ''' <summary>
        ''' Nullable, so a missing delivery date can stay Nothing instead of Date's default value.
        ''' </summary>
        Public Property DeliveredOn As Date?
        Public Property DeliveredTo As String

        Public Property ReceiverCountryName As String
        Public Property ShipperCountryName As String
        Public Property Remarks As String
        Public Property OriginLocationCode As String
        Public Property DestinationLocationCode As String
        Public Property RecipientAccountNumber As String
        Public Property PaymentMethodText As String

        ''' <summary>
        ''' Goods origin will be taken from waybill parameter.
        ''' </summary>
        Public Property GoodsOrigin As String

        ''' <summary>
        ''' Only field in NOAD which we need to print on tunisia waybill
        ''' </summary>
        Public Property TunisiaTaxID As String

        ''' <summary>
        ''' Footer's text in Waybill Report
        ''' </summary>
        Public Property FooterNote As String

        ''' <summary>
        ''' saving range type description which will print on printable waybill.
        ''' </summary>
        Public Property RangeTypeDescription As String
        Public Property ShipperTaxID As String
        Public Property LimitationOfLiabilityValue As String

        ''' <summary>
        ''' This one will be assigend from waybill parameter
        ''' </summary>
        Public Property ShortCode As String
    End Class

End Namespace
