' Carries one row of a collections search result across a service boundary as a data contract, and
' only stores values. Each public property wraps a private backing field and is marked as a data
' member, so the serializer reads and writes each field through its getter and setter under the
' property's own name. The setters accept any value without checks, so ranges, currency codes and
' status codes must be enforced by whoever fills the record. Among the value-typed members, only
' the Nullable ones can express an absent value; the plain Integer, Decimal, Short and DateTime
' members fall back to their type defaults instead.
Imports System
Imports System.Runtime.Serialization

''' <summary>
''' The contract namespace is shared with the other records in this document, and clients built
''' against it stop matching these elements if it changes. No member sets Order, so the serializer
''' writes members alphabetically rather than in declaration order, and reordering properties here
''' does not change the XML.
''' </summary>
<DataContract(Namespace:="http://schemas.example/elsazo/alberel/core/schemas")> _
Public Class HAWBsCollectionsSearchRecord
    ''' <summary>
    ''' Integer backing fields start at 0 and keep that value when a deserialized message omits the
    ''' element, because no member is marked IsRequired.
    ''' </summary>
    Private _ID As Integer
    ''' <summary>
    ''' No Name is given, so the element name is the property name, and renaming the property
    ''' changes the wire format.
    ''' </summary>
    <DataMember()> _
    Public Property ID() As Integer
        Get
            Return _ID
        End Get
        Set(ByVal value As Integer)
            _ID = value
        End Set
    End Property
    ''' <summary>
    ''' This is a plain Integer, so an unset link cannot be told apart from a real value of 0.
    ''' </summary>
    Private _HAWBID As Integer
    <DataMember()> _
    Public Property HAWBID() As Integer
        Get
            Return _HAWBID
        End Get
        Set(ByVal value As Integer)
            _HAWBID = value
        End Set
    End Property
    ''' <summary>
    ''' Strings are stored as given with no trimming or validation, and Nothing is still written as
    ''' a nil element because EmitDefaultValue keeps its default of True.
    ''' </summary>
    Private _CollectionType As String
    <DataMember()> _
    Public Property CollectionType() As String
        Get
            Return _CollectionType
        End Get
        Set(ByVal value As String)
            _CollectionType = value
        End Set
    End Property
    Private _AWB As String
    <DataMember()> _
    Public Property AWB() As String
        Get
            Return _AWB
        End Get
        Set(ByVal value As String)
            _AWB = value
        End Set
    End Property
    ''' <summary>
    ''' Decimal keeps the value exact, so 10.10 stays 10.10 rather than a binary approximation. Its
    ''' currency lives separately in Currency, and nothing here keeps the two together.
    ''' </summary>
    Private _Amount As Decimal
    <DataMember()> _
    Public Property Amount() As Decimal
        Get
            Return _Amount
        End Get
        Set(ByVal value As Decimal)
            _Amount = value
        End Set
    End Property
    Private _Currency As String
    <DataMember()> _
    Public Property Currency() As String
        Get
            Return _Currency
        End Get
        Set(ByVal value As String)
            _Currency = value
        End Set
    End Property
    Private _Origin As String
    <DataMember()> _
    Public Property Origin() As String
        Get
            Return _Origin
        End Get
        Set(ByVal value As String)
            _Origin = value
        End Set
    End Property
    Private _Destination As String
    <DataMember()> _
    Public Property Destination() As String
        Get
            Return _Destination
        End Get
        Set(ByVal value As String)
            _Destination = value
        End Set
    End Property
    Private _ShipperName As String
    <DataMember()> _
    Public Property ShipperName() As String
        Get
            Return _ShipperName
        End Get
        Set(ByVal value As String)
            _ShipperName = value
        End Set
    End Property
    ''' <summary>
    ''' This is kept as text, so a value such as 000123 keeps its leading zeros, which an Integer
    ''' would drop.
    ''' </summary>
    Private _ShipperNumber As String
    <DataMember()> _
    Public Property ShipperNumber() As String
        Get
            Return _ShipperNumber
        End Get
        Set(ByVal value As String)
            _ShipperNumber = value
        End Set
    End Property
    Private _ConsigneeName As String
    <DataMember()> _
    Public Property ConsigneeName() As String
        Get
            Return _ConsigneeName
        End Get
        Set(ByVal value As String)
            _ConsigneeName = value
        End Set
    End Property
    Private _ConsigneeNumber As String
    <DataMember()> _
    Public Property ConsigneeNumber() As String
        Get
            Return _ConsigneeNumber
        End Get
        Set(ByVal value As String)
            _ConsigneeNumber = value
        End Set
    End Property
    ''' <summary>
    ''' This is a non-nullable DateTime, so an unset pickup date arrives as DateTime.MinValue rather
    ''' than as absent, and consumers must test for that value instead of Nothing.
    ''' </summary>
    Private _PickupDate As DateTime
    <DataMember()> _
    Public Property PickupDate() As DateTime
        Get
            Return _PickupDate
        End Get
        Set(ByVal value As DateTime)
            _PickupDate = value
        End Set
    End Property
    Private _ProductGroup As String
    <DataMember()> _
    Public Property ProductGroup() As String
        Get
            Return _ProductGroup
        End Get
        Set(ByVal value As String)
            _ProductGroup = value
        End Set
    End Property
    Private _ProductType As String
    <DataMember()> _
    Public Property ProductType() As String
        Get
            Return _ProductType
        End Get
        Set(ByVal value As String)
            _ProductType = value
        End Set
    End Property
    Private _Remarks As String
    <DataMember()> _
    Public Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            _Remarks = value
        End Set
    End Property
    ''' <summary>
    ''' This is a raw Short code with no enumeration or range check. StatusName further down holds
    ''' text separately, and nothing keeps the two consistent.
    ''' </summary>
    Private _Status As Short
    <DataMember()> _
    Public Property Status() As Short
        Get
            Return _Status
        End Get
        Set(ByVal value As Short)
            _Status = value
        End Set
    End Property
    Private _CollectionMode As String
    <DataMember()> _
    Public Property CollectionMode() As String
        Get
            Return _CollectionMode
        End Get
        Set(ByVal value As String)
            _CollectionMode = value
        End Set
    End Property
    Private _CollectionBankName As String
    <DataMember()> _
    Public Property CollectionBankName() As String
        Get
            Return _CollectionBankName
        End Get
        Set(ByVal value As String)
            _CollectionBankName = value
        End Set
    End Property
    Private _CollectionReceiptNumber As String
    <DataMember()> _
    Public Property CollectionReceiptNumber() As String
        Get
            Return _CollectionReceiptNumber
        End Get
        Set(ByVal value As String)
            _CollectionReceiptNumber = value
        End Set
    End Property
    ''' <summary>
    ''' Because this is Nullable, a record with no receipt yet can carry no date at all, unlike
    ''' PickupDate, which cannot.
    ''' </summary>
    Private _CollectionReceiptDate As Nullable(Of DateTime)
    <DataMember()> _
    Public Property CollectionReceiptDate() As Nullable(Of DateTime)
        Get
            Return _CollectionReceiptDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _CollectionReceiptDate = value
        End Set
    End Property
    ''' <summary>
    ''' This is held apart from Amount and has its own currency in CollectedAmountCurrency. The
    ''' class neither compares the two amounts nor computes any balance, so a collection in a
    ''' different currency from Amount is stored as is.
    ''' </summary>
    Private _CollectedAmount As Decimal
    <DataMember()> _
    Public Property CollectedAmount() As Decimal
        Get
            Return _CollectedAmount
        End Get
        Set(ByVal value As Decimal)
            _CollectedAmount = value
        End Set
    End Property
    Private _CollectedAmountCurrency As String
    <DataMember()> _
    Public Property CollectedAmountCurrency() As String
        Get
            Return _CollectedAmountCurrency
        End Get
        Set(ByVal value As String)
            _CollectedAmountCurrency = value
        End Set
    End Property
    Private _RepaidMode As String
    <DataMember()> _
    Public Property RepaidMode() As String
        Get
            Return _RepaidMode
        End Get
        Set(ByVal value As String)
            _RepaidMode = value
        End Set
    End Property
    Private _RepaidBankName As String
    <DataMember()> _
    Public Property RepaidBankName() As String
        Get
            Return _RepaidBankName
        End Get
        Set(ByVal value As String)
            _RepaidBankName = value
        End Set
    End Property
    Private _RepaidReceiptNumber As String
    <DataMember()> _
    Public Property RepaidReceiptNumber() As String
        Get
            Return _RepaidReceiptNumber
        End Get
        Set(ByVal value As String)
            _RepaidReceiptNumber = value
        End Set
    End Property
    ''' <summary>
    ''' Like CollectionReceiptDate, this is Nullable, so a missing repayment date is sent as nil
    ''' rather than DateTime.MinValue.
    ''' </summary>
    Private _RepaidReceiptDate As Nullable(Of DateTime)
    <DataMember()> _
    Public Property RepaidReceiptDate() As Nullable(Of DateTime)
        Get
            Return _RepaidReceiptDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _RepaidReceiptDate = value
        End Set
    End Property
    Private _Reference1 As String
    <DataMember()> _
    Public Property Reference1() As String
        Get
            Return _Reference1
        End Get
        Set(ByVal value As String)
            _Reference1 = value
        End Set
    End Property
    Private _ModifiedBy As String
    <DataMember()> _
    Public Property ModifiedBy() As String
        Get
            Return _ModifiedBy
        End Get
        Set(ByVal value As String)
            _ModifiedBy = value
        End Set
    End Property
    ''' <summary>
    ''' ModifiedDate is Nullable and can be absent, whereas TS below is a plain DateTime and always
    ''' carries some value.
    ''' </summary>
    Private _ModifiedDate As Nullable(Of DateTime)
    <DataMember()> _
    Public Property ModifiedDate() As Nullable(Of DateTime)
        Get
            Return _ModifiedDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _ModifiedDate = value
        End Set
    End Property
    Private _CreatedBy As String
    <DataMember()> _
    Public Property CreatedBy() As String
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As String)
            _CreatedBy = value
        End Set
    End Property
    ''' <summary>
    ''' If this is never set, it serializes as DateTime.MinValue.
    ''' </summary>
    Private _TS As DateTime
    <DataMember()> _
    Public Property TS() As DateTime
        Get
            Return _TS
        End Get
        Set(ByVal value As DateTime)
            _TS = value
        End Set
    End Property
    ''' <summary>
    ''' This is a plain Integer, so 0 stands in for "not set", whereas AccountID below can be
    ''' genuinely empty.
    ''' </summary>
    Private _OFDCourierID As Integer
    <DataMember()> _
    Public Property OFDCourierID() As Integer
        Get
            Return _OFDCourierID
        End Get
        Set(ByVal value As Integer)
            _OFDCourierID = value
        End Set
    End Property
    Private _OFDCourierName As String
    <DataMember()> _
    Public Property OFDCourierName() As String
        Get
            Return _OFDCourierName
        End Get
        Set(ByVal value As String)
            _OFDCourierName = value
        End Set
    End Property
    Private _OFDActionDate As Nullable(Of DateTime)
    <DataMember()> _
    Public Property OFDActionDate() As Nullable(Of DateTime)
        Get
            Return _OFDActionDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _OFDActionDate = value
        End Set
    End Property
    ''' <summary>
    ''' Callers must check HasValue before reading Value, which throws InvalidOperationException
    ''' when the field is empty.
    ''' </summary>
    Private _AccountID As Nullable(Of Integer)
    <DataMember()> _
    Public Property AccountID() As Nullable(Of Integer)
        Get
            Return _AccountID
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _AccountID = value
        End Set
    End Property
    Private _LastOFDCourier As String
    <DataMember()> _
    Public Property LastOFDCourier() As String
        Get
            Return _LastOFDCourier
        End Get
        Set(ByVal value As String)
            _LastOFDCourier = value
        End Set
    End Property
    Private _CourierName As String
    <DataMember()> _
    Public Property CourierName() As String
        Get
            Return _CourierName
        End Get
        Set(ByVal value As String)
            _CourierName = value
        End Set
    End Property
    ''' <summary>
    ''' This is Nullable like the other optional dates, so it is independent of OFDActionDate, and
    ''' nothing requires the two to agree.
    ''' </summary>
    Private _LastOFDDate As Nullable(Of DateTime)
    <DataMember()> _
    Public Property LastOFDDate() As Nullable(Of DateTime)
        Get
            Return _LastOFDDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _LastOFDDate = value
        End Set
    End Property
    Private _Team As String
    <DataMember()> _
    Public Property Team() As String
        Get
            Return _Team
        End Get
        Set(ByVal value As String)
            _Team = value
        End Set
    End Property
    ''' <summary>
    ''' This is a plain Integer with no null state, so 0 is indistinguishable from an unset
    ''' document.
    ''' </summary>
    Private _DocumentID As Integer
    <DataMember()> _
    Public Property DocumentID() As Integer
        Get
            Return _DocumentID
        End Get
        Set(ByVal value As Integer)
            _DocumentID = value
        End Set
    End Property
    ''' <summary>
    ''' This is stored as given and applied to no amount here, so any tax calculation is left to the
    ''' caller.
    ''' </summary>
    Private _TaxRate As Decimal
    <DataMember()> _
    Public Property TaxRate() As Decimal
        Get
            Return _TaxRate
        End Get
        Set(ByVal value As Decimal)
            _TaxRate = value
        End Set
    End Property
    Private _PaymentInstruction As String
    <DataMember()> _
    Public Property PaymentInstruction() As String
        Get
            Return _PaymentInstruction
        End Get
        Set(ByVal value As String)
            _PaymentInstruction = value
        End Set
    End Property
    ''' <summary>
    ''' This is kept as a string, so cheque numbers with leading zeros or letters pass through
    ''' unchanged.
    ''' </summary>
    Private _CollectionChequeNo As String
    <DataMember()> _
    Public Property CollectionChequeNo() As String
        Get
            Return _CollectionChequeNo
        End Get
        Set(ByVal value As String)
            _CollectionChequeNo = value
        End Set
    End Property
    Private _Reference As String
    <DataMember()> _
    Public Property Reference() As String
        Get
            Return _Reference
        End Get
        Set(ByVal value As String)
            _Reference = value
        End Set
    End Property
    ''' <summary>
    ''' Single precision holds about seven significant digits, so a value like 12.345678 may come
    ''' back as a nearby number, and Nothing means no weight was supplied.
    ''' </summary>
    Private _ChargingWeight As Nullable(Of Single)
    <DataMember()> _
    Public Property ChargingWeight() As Nullable(Of Single)
        Get
            Return _ChargingWeight
        End Get
        Set(ByVal value As Nullable(Of Single))
            _ChargingWeight = value
        End Set
    End Property
    ''' <summary>
    ''' This is Nullable(Of Single) like ChargingWeight, and the class does not compare the two
    ''' weights or pick the larger.
    ''' </summary>
    Private _Weight As Nullable(Of Single)
    <DataMember()> _
    Public Property Weight() As Nullable(Of Single)
        Get
            Return _Weight
        End Get
        Set(ByVal value As Nullable(Of Single))
            _Weight = value
        End Set
    End Property
    Private _LastRecoveryEntity As String
    <DataMember()> _
    Public Property LastRecoveryEntity() As String
        Get
            Return _LastRecoveryEntity
        End Get
        Set(ByVal value As String)
            _LastRecoveryEntity = value
        End Set
    End Property
    ''' <summary>
    ''' This is Nullable, so shipments without a delivery status action send nil here rather than
    ''' DateTime.MinValue.
    ''' </summary>
    Private _DeliveryStatusActionDate As Nullable(Of DateTime)
    <DataMember()> _
    Public Property DeliveryStatusActionDate() As Nullable(Of DateTime)
        Get
            Return _DeliveryStatusActionDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _DeliveryStatusActionDate = value
        End Set
    End Property
    Private _DeliveryStatusComments1 As String
    <DataMember()> _
    Public Property DeliveryStatusComments1() As String
        Get
            Return _DeliveryStatusComments1
        End Get
        Set(ByVal value As String)
            _DeliveryStatusComments1 = value
        End Set
    End Property
    Private _FinalStatusActionDate As Nullable(Of DateTime)
    <DataMember()> _
    Public Property FinalStatusActionDate() As Nullable(Of DateTime)
        Get
            Return _FinalStatusActionDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _FinalStatusActionDate = value
        End Set
    End Property
    Private _LastContainerNumber As String
    <DataMember()> _
    Public Property LastContainerNumber() As String
        Get
            Return _LastContainerNumber
        End Get
        Set(ByVal value As String)
            _LastContainerNumber = value
        End Set
    End Property
    ''' <summary>
    ''' This is text kept beside the numeric Status, and setting one does not update the other.
    ''' </summary>
    Private _StatusName As String
    <DataMember()> _
    Public Property StatusName() As String
        Get
            Return _StatusName
        End Get
        Set(ByVal value As String)
            _StatusName = value
        End Set
    End Property
    Private _ShipmentStatus As String
    <DataMember()> _
    Public Property ShipmentStatus() As String
        Get
            Return _ShipmentStatus
        End Get
        Set(ByVal value As String)
            _ShipmentStatus = value
        End Set
    End Property
    ''' <summary>
    ''' This is a Short code independent of Status, with no range check, so any value from -32768 to
    ''' 32767 is accepted.
    ''' </summary>
    Private _InvoiceStatus As Short
    <DataMember()> _
    Public Property InvoiceStatus() As Short
        Get
            Return _InvoiceStatus
        End Get
        Set(ByVal value As Short)
            _InvoiceStatus = value
        End Set
    End Property
End Class
