' Defines two serializable data contracts: HAWBHistoryRecord, a single action entry with codes,
' comments, Pieces, dates and optional coordinates, and HAWBMAWBsSearchByHAWBIDRecord, a wide
' search row with routing, three flight groups, weights, bag counts, dates and references. Each
' public property reads or writes its own private backing field with no checks, conversions or
' side effects, so any validation must happen in the code that fills or reads these objects. Every
' property carries DataMember with no Name, Order or IsRequired. DataContractSerializer therefore
' uses the property names as element names, writes them in alphabetical order, and leaves any
' member missing from incoming data at its type default. The two classes share no state and do not
' reference each other.
Imports System.Runtime.Serialization
Imports System.ServiceModel

''' <summary>
''' DataContract for HAWBHistory.
''' </summary>
<DataContract()>
Public Class HAWBHistoryRecord

   ''' <summary>
   ''' Each field backs exactly one property of the same name. Serialization goes through the
   ''' DataMember properties, so renaming only a field leaves the wire format unchanged, but
   ''' renaming a property changes the element name that the other side expects.
   ''' </summary>
   Private _HAWBID As Integer
   Private _PINumber As String
   Private _ProblemCode As String
   Private _Comments1 As String
   Private _Comments2 As String
   ''' <summary>
   ''' Pieces is a Short, so it holds -32768 to 32767. If code assigns a wider integer here, VB's
   ''' checked narrowing conversion throws OverflowException when the value is out of range, under
   ''' the default overflow checking.
   ''' </summary>
   Private _Pieces As Short
   ''' <summary>
   ''' ActionDate and TS are non-nullable. A record that was never filled in carries
   ''' DateTime.MinValue, and readers cannot tell that apart from a value that was really set.
   ''' </summary>
   Private _ActionDate As DateTime
   Private _EntityID As Short
   ''' <summary>
   ''' Source is a Byte, so only 0 to 255 fit, and the same checked narrowing applies when it is
   ''' assigned from an Integer.
   ''' </summary>
   Private _Source As Byte
   Private _UserID As String
   Private _TS As DateTime
   ''' <summary>
   ''' BranchID and the two coordinates are Nullable, so Nothing stays distinct from zero and is
   ''' written as a nil element. A latitude or longitude of 0 is therefore a real value here, not a
   ''' missing one.
   ''' </summary>
   Private _BranchID As Nullable(Of Integer)
   Private _GeoLongitude As Nullable(Of Decimal)
   Private _GeoLatitude As Nullable(Of Decimal)

#Region "Properties"


   ''' <summary>
   ''' HAWBID is a plain Integer, so an unset or missing value arrives as 0. Code that receives the
   ''' record cannot tell this apart from a real ID of 0.
   ''' </summary>
   <DataMember()> _
   Public Property HAWBID() As Integer
       Get
           Return Me._HAWBID
       End Get
       Set(value As Integer)
           Me._HAWBID = value
       End Set
   End Property


   <DataMember()> _
   Public Property PINumber() As String
       Get
           Return Me._PINumber
       End Get
       Set(value As String)
           ' VB is case-insensitive, so Value here refers to the setter's value parameter, as it
           ' does in the setters that follow.
           Me._PINumber = Value
       End Set
   End Property


   <DataMember()> _
   Public Property ProblemCode() As String
       Get
           Return Me._ProblemCode
       End Get
       Set(value As String)
           Me._ProblemCode = Value
       End Set
   End Property


   <DataMember()> _
   Public Property Comments1() As String
       Get
           Return Me._Comments1
       End Get
       Set(value As String)
           Me._Comments1 = Value
       End Set
   End Property


   <DataMember()> _
   Public Property Comments2() As String
       Get
           Return Me._Comments2
       End Get
       Set(value As String)
           Me._Comments2 = Value
       End Set
   End Property


   ''' <summary>
   ''' This attribute has no trailing underscore, unlike its neighbours. Implicit line continuation
   ''' after an attribute still applies it to the property below.
   ''' </summary>
   <DataMember()>
   Public Property Pieces() As Short
       Get
           Return Me._Pieces
       End Get
       Set(value As Short)
           Me._Pieces = Value
       End Set
   End Property


   <DataMember()> _
   Public Property ActionDate() As DateTime
       Get
           Return Me._ActionDate
       End Get
       Set(value As DateTime)
           Me._ActionDate = Value
       End Set
   End Property


   <DataMember()> _
   Public Property EntityID() As Short
       Get
           Return Me._EntityID
       End Get
       Set(value As Short)
           Me._EntityID = Value
       End Set
   End Property


   ''' <summary>
   ''' The setter stores the byte as given; nothing here maps it to a name or restricts it to known
   ''' values.
   ''' </summary>
   <DataMember()> _
   Public Property Source() As Byte
       Get
           Return Me._Source
       End Get
       Set(value As Byte)
           Me._Source = Value
       End Set
   End Property


   <DataMember()> _
   Public Property UserID() As String
       Get
           Return Me._UserID
       End Get
       Set(value As String)
           Me._UserID = Value
       End Set
   End Property


   ''' <summary>
   ''' The setter stores TS exactly as given and does not stamp the current time, so whoever builds
   ''' the record must supply it.
   ''' </summary>
   <DataMember()> _
   Public Property TS() As DateTime
       Get
           Return Me._TS
       End Get
       Set(value As DateTime)
           Me._TS = Value
       End Set
   End Property


   ''' <summary>
   ''' The getter returns the Nullable unchanged. Callers should check HasValue before reading
   ''' .Value, which throws InvalidOperationException when the value is empty.
   ''' </summary>
   <DataMember()> _
   Public Property BranchID() As Nullable(Of Integer)
       Get
           Return Me._BranchID
       End Get
       Set(value As Nullable(Of Integer))
           Me._BranchID = Value
       End Set
   End Property


   ''' <summary>
   ''' Longitude and latitude are separate nullable Decimals with no rule that pairs them, so one
   ''' can hold a value while the other is Nothing.
   ''' </summary>
   <DataMember()> _
   Public Property GeoLongitude() As Nullable(Of Decimal)
       Get
           Return Me._GeoLongitude
       End Get
       Set(value As Nullable(Of Decimal))
           Me._GeoLongitude = Value
       End Set
   End Property


   ''' <summary>
   ''' Decimal keeps the assigned digits exactly, so a latitude set to 51.5074 reads back as 51.5074
   ''' with no binary rounding.
   ''' </summary>
   <DataMember()> _
   Public Property GeoLatitude() As Nullable(Of Decimal)
       Get
           Return Me._GeoLatitude
       End Get
       Set(value As Nullable(Of Decimal))
           Me._GeoLatitude = Value
       End Set
   End Property

#End Region
End Class

''' <summary>
''' DataContract for Search Results of HAWB within AWB.
''' </summary>
<DataContract()>
Public Class HAWBMAWBsSearchByHAWBIDRecord

   ''' <summary>
   ''' As in HAWBHistoryRecord, each field backs one DataMember property whose name is the field
   ''' name without the underscore.
   ''' </summary>
   Private _ID As Integer
   Private _Consol As String
   Private _Airline As String
   Private _Origin As String
   Private _Destination As String
   ''' <summary>
   ''' OriginEntity and DestEntity are Integers, while EntityID in HAWBHistoryRecord is a Short.
   ''' Copying a value of 40000 from here into EntityID would overflow.
   ''' </summary>
   Private _OriginEntity As Integer
   Private _DestEntity As Integer
   Private _ProductGroup As String
   Private _FLT1Carrier As String
   Private _FLT1Number As String
   ''' <summary>
   ''' Each of the three FLT groups has the same shape: carrier and number as strings, plus ETD and
   ''' ETA as nullable DateTime, with VIA1 and VIA2 declared between the groups. Nothing links the
   ''' groups, so a later group can be filled while an earlier one is empty.
   ''' </summary>
   Private _FLT1ETD As Nullable(Of DateTime)
   Private _FLT1ETA As Nullable(Of DateTime)
   Private _VIA1 As String
   Private _FLT2Carrier As String
   Private _FLT2Number As String
   Private _FLT2ETD As Nullable(Of DateTime)
   Private _FLT2ETA As Nullable(Of DateTime)
   Private _VIA2 As String
   Private _FLT3Carrier As String
   Private _FLT3Number As String
   Private _FLT3ETD As Nullable(Of DateTime)
   Private _FLT3ETA As Nullable(Of DateTime)
   ''' <summary>
   ''' WGT and ActualWeight are nullable Singles, which hold about seven significant digits. The
   ''' unit exists only in the WeightUnit string, so two weights can be compared only after checking
   ''' WeightUnit, because nothing here converts between units.
   ''' </summary>
   Private _WGT As Nullable(Of Single)
   Private _ActualWeight As Nullable(Of Single)
   Private _WeightUnit As String
   ''' <summary>
   ''' The bag counts are nullable, so Nothing means no count was given, while 0 is an explicit
   ''' zero. Nothing here rejects negative numbers.
   ''' </summary>
   Private _MotherBags As Nullable(Of Integer)
   Private _BabyBags As Nullable(Of Integer)
   Private _Remarks As String
   Private _Tendered As Nullable(Of DateTime)
   Private _CloseDate As Nullable(Of DateTime)
   Private _SourceID As Integer
   Private _UserID As String
   Private _TS As DateTime
   Private _TransportMode As String
   ''' <summary>
   ''' RecoveryNotRequired is a Boolean, so a missing element deserializes as False.
   ''' </summary>
   Private _RecoveryNotRequired As Boolean
   Private _SRRID As Integer
   Private _Reference1 As String
   ''' <summary>
   ''' OriginBranch and DestinationBranch are non-nullable Integers, unlike the nullable BranchID in
   ''' HAWBHistoryRecord. A row with no branch therefore shows 0 rather than Nothing.
   ''' </summary>
   Private _OriginBranch As Integer
   Private _DestinationBranch As Integer
   Private _ContainerNumber As String
   Private _NetETA As Nullable(Of DateTime)
   Private _ContractFltGrpsID As Integer
   ''' <summary>
   ''' OriginalFinalETA, NetETA and FinalETA are separate nullable values. This class neither keeps
   ''' them consistent nor derives one from another.
   ''' </summary>
   Private _OriginalFinalETA As Nullable(Of DateTime)
   Private _CustomReference As String
   Private _ContractSupplierID As Integer
   Private _FinalETA As Nullable(Of DateTime)
   Private _SequenceType As String
   Private _ManifestID As String
   Private _AWBID As Integer

#Region "Properties"


   ''' <summary>
   ''' Members without an Order are serialized alphabetically rather than in declaration order, so
   ''' Airline is written before BabyBags, and BabyBags before CloseDate. Reordering the
   ''' declarations changes nothing on the wire.
   ''' </summary>
   <DataMember()> _
   Public Property ID() As Integer
	Get
		Return Me._ID
	End Get
       Set(value As Integer)
           Me._ID = Value
       End Set
   End Property


   <DataMember()> _
   Public Property Consol() As String
	Get
		Return Me._Consol
	End Get
       Set(value As String)
           Me._Consol = Value
       End Set
   End Property


   <DataMember()> _
   Public Property Airline() As String
	Get
		Return Me._Airline
	End Get
       Set(value As String)
           Me._Airline = Value
       End Set
   End Property


   <DataMember()> _
   Public Property Origin() As String
	Get
		Return Me._Origin
	End Get
       Set(value As String)
           Me._Origin = Value
       End Set
   End Property


   <DataMember()> _
   Public Property Destination() As String
	Get
		Return Me._Destination
	End Get
       Set(value As String)
           Me._Destination = Value
       End Set
   End Property


   <DataMember()> _
   Public Property OriginEntity() As Integer
	Get
		Return Me._OriginEntity
	End Get
       Set(value As Integer)
           Me._OriginEntity = Value
       End Set
   End Property


   <DataMember()> _
   Public Property DestEntity() As Integer
	Get
		Return Me._DestEntity
	End Get
       Set(value As Integer)
           Me._DestEntity = Value
       End Set
   End Property


   <DataMember()> _
   Public Property ProductGroup() As String
	Get
		Return Me._ProductGroup
	End Get
       Set(value As String)
           Me._ProductGroup = Value
       End Set
   End Property


   <DataMember()> _
   Public Property FLT1Carrier() As String
	Get
		Return Me._FLT1Carrier
	End Get
       Set(value As String)
           Me._FLT1Carrier = Value
       End Set
   End Property


   <DataMember()> _
   Public Property FLT1Number() As String
	Get
		Return Me._FLT1Number
	End Get
       Set(value As String)
           Me._FLT1Number = Value
       End Set
   End Property


   ''' <summary>
   ''' The getter returns Nothing when no ETD was set. Otherwise it returns the DateTime with
   ''' whatever Kind the setter received, because nothing here normalizes time zones.
   ''' </summary>
   <DataMember()> _
   Public Property FLT1ETD() As Nullable(Of DateTime)
       Get
           Return Me._FLT1ETD
       End Get
       Set(value As Nullable(Of DateTime))
           Me._FLT1ETD = Value
       End Set
   End Property


   <DataMember()> _
   Public Property FLT1ETA() As Nullable(Of DateTime)
       Get
           Return Me._FLT1ETA
       End Get
       Set(value As Nullable(Of DateTime))
           Me._FLT1ETA = Value
       End Set
   End Property


   <DataMember()> _
   Public Property VIA1() As String
	Get
		Return Me._VIA1
	End Get
       Set(value As String)
           Me._VIA1 = Value
       End Set
   End Property


   <DataMember()> _
   Public Property FLT2Carrier() As String
	Get
		Return Me._FLT2Carrier
	End Get
       Set(value As String)
           Me._FLT2Carrier = Value
       End Set
   End Property


   <DataMember()> _
   Public Property FLT2Number() As String
	Get
		Return Me._FLT2Number
	End Get
       Set(value As String)
           Me._FLT2Number = Value
       End Set
   End Property


   ''' <summary>
   ''' FLT2ETD follows the same nullable rules as FLT1ETD. No check ensures that it falls after
   ''' FLT1ETA.
   ''' </summary>
   <DataMember()> _
   Public Property FLT2ETD() As Nullable(Of DateTime)
	Get
		Return Me._FLT2ETD
	End Get
       Set(value As Nullable(Of DateTime))
           Me._FLT2ETD = Value
       End Set
   End Property


   <DataMember()> _
   Public Property FLT2ETA() As Nullable(Of DateTime)
	Get
		Return Me._FLT2ETA
	End Get
       Set(value As Nullable(Of DateTime))
           Me._FLT2ETA = Value
       End Set
   End Property


   <DataMember()> _
   Public Property VIA2() As String
	Get
		Return Me._VIA2
	End Get
       Set(value As String)
           Me._VIA2 = Value
       End Set
   End Property


   <DataMember()> _
   Public Property FLT3Carrier() As String
	Get
		Return Me._FLT3Carrier
	End Get
       Set(value As String)
           Me._FLT3Carrier = Value
       End Set
   End Property


   <DataMember()> _
   Public Property FLT3Number() As String
	Get
		Return Me._FLT3Number
	End Get
       Set(value As String)
           Me._FLT3Number = Value
       End Set
   End Property


   <DataMember()> _
   Public Property FLT3ETD() As Nullable(Of DateTime)
	Get
		Return Me._FLT3ETD
	End Get
       Set(value As Nullable(Of DateTime))
           Me._FLT3ETD = Value
       End Set
   End Property


   <DataMember()> _
   Public Property FLT3ETA() As Nullable(Of DateTime)
	Get
		Return Me._FLT3ETA
	End Get
       Set(value As Nullable(Of DateTime))
           Me._FLT3ETA = Value
       End Set
   End Property


   ''' <summary>
   ''' The getter returns Nothing when no weight was recorded, which is distinct from 0.
   ''' </summary>
   <DataMember()> _
   Public Property WGT() As Nullable(Of Single)
       Get
           Return Me._WGT
       End Get
       Set(value As Nullable(Of Single))
           Me._WGT = Value
       End Set
   End Property


   <DataMember()> _
   Public Property ActualWeight() As Nullable(Of Single)
       Get
           Return Me._ActualWeight
       End Get
       Set(value As Nullable(Of Single))
           Me._ActualWeight = Value
       End Set
   End Property


   <DataMember()> _
   Public Property WeightUnit() As String
	Get
		Return Me._WeightUnit
	End Get
       Set(value As String)
           Me._WeightUnit = Value
       End Set
   End Property


   ''' <summary>
   ''' This property stores the count unchanged, including Nothing.
   ''' </summary>
   <DataMember()> _
   Public Property MotherBags() As Nullable(Of Integer)
       Get
           Return Me._MotherBags
       End Get
       Set(value As Nullable(Of Integer))
           Me._MotherBags = Value
       End Set
   End Property


   <DataMember()> _
   Public Property BabyBags() As Nullable(Of Integer)
       Get
           Return Me._BabyBags
       End Get
       Set(value As Nullable(Of Integer))
           Me._BabyBags = Value
       End Set
   End Property


   <DataMember()> _
   Public Property Remarks() As String
	Get
		Return Me._Remarks
	End Get
       Set(value As String)
           Me._Remarks = Value
       End Set
   End Property


   ''' <summary>
   ''' Tendered and CloseDate are independent nullable values, and nothing enforces any order
   ''' between them.
   ''' </summary>
   <DataMember()> _
   Public Property Tendered() As Nullable(Of DateTime)
	Get
		Return Me._Tendered
	End Get
       Set(value As Nullable(Of DateTime))
           Me._Tendered = Value
       End Set
   End Property


   <DataMember()> _
   Public Property CloseDate() As Nullable(Of DateTime)
	Get
		Return Me._CloseDate
	End Get
       Set(value As Nullable(Of DateTime))
           Me._CloseDate = Value
       End Set
   End Property


   <DataMember()> _
   Public Property SourceID() As Integer
	Get
		Return Me._SourceID
	End Get
       Set(value As Integer)
           Me._SourceID = Value
       End Set
   End Property


   <DataMember()> _
   Public Property UserID() As String
	Get
		Return Me._UserID
	End Get
       Set(value As String)
           Me._UserID = Value
       End Set
   End Property


   ''' <summary>
   ''' Unlike the nullable dates above, TS is a plain DateTime and falls back to DateTime.MinValue
   ''' when it is not set.
   ''' </summary>
   <DataMember()> _
   Public Property TS() As DateTime
	Get
		Return Me._TS
	End Get
       Set(value As DateTime)
           Me._TS = Value
       End Set
   End Property


   <DataMember()> _
   Public Property TransportMode() As String
	Get
		Return Me._TransportMode
	End Get
       Set(value As String)
           Me._TransportMode = Value
       End Set
   End Property


   <DataMember()> _
   Public Property RecoveryNotRequired() As Boolean
	Get
		Return Me._RecoveryNotRequired
	End Get
       Set(value As Boolean)
           Me._RecoveryNotRequired = Value
       End Set
   End Property


   ''' <summary>
   ''' SRRID is a non-nullable Integer, so an absent value reads as 0.
   ''' </summary>
   <DataMember()> _
   Public Property SRRID() As Integer
	Get
		Return Me._SRRID
	End Get
       Set(value As Integer)
           Me._SRRID = Value
       End Set
   End Property


   <DataMember()> _
   Public Property Reference1() As String
	Get
		Return Me._Reference1
	End Get
       Set(value As String)
           Me._Reference1 = Value
       End Set
   End Property


   <DataMember()> _
   Public Property OriginBranch() As Integer
	Get
		Return Me._OriginBranch
	End Get
       Set(value As Integer)
           Me._OriginBranch = Value
       End Set
   End Property


   <DataMember()> _
   Public Property DestinationBranch() As Integer
	Get
		Return Me._DestinationBranch
	End Get
       Set(value As Integer)
           Me._DestinationBranch = Value
       End Set
   End Property


   <DataMember()> _
   Public Property ContainerNumber() As String
	Get
		Return Me._ContainerNumber
	End Get
       Set(value As String)
           Me._ContainerNumber = Value
       End Set
   End Property


   <DataMember()> _
   Public Property NetETA() As Nullable(Of DateTime)
	Get
		Return Me._NetETA
	End Get
       Set(value As Nullable(Of DateTime))
           Me._NetETA = Value
       End Set
   End Property


   ''' <summary>
   ''' ContractFltGrpsID and ContractSupplierID are plain Integers and default to 0 when they are
   ''' absent.
   ''' </summary>
   <DataMember()> _
   Public Property ContractFltGrpsID() As Integer
	Get
		Return Me._ContractFltGrpsID
	End Get
       Set(value As Integer)
           Me._ContractFltGrpsID = Value
       End Set
   End Property


   <DataMember()> _
   Public Property OriginalFinalETA() As Nullable(Of DateTime)
	Get
		Return Me._OriginalFinalETA
	End Get
       Set(value As Nullable(Of DateTime))
           Me._OriginalFinalETA = Value
       End Set
   End Property


   <DataMember()> _
   Public Property CustomReference() As String
	Get
		Return Me._CustomReference
	End Get
       Set(value As String)
           Me._CustomReference = Value
       End Set
   End Property


   <DataMember()> _
   Public Property ContractSupplierID() As Integer
	Get
		Return Me._ContractSupplierID
	End Get
       Set(value As Integer)
           Me._ContractSupplierID = Value
       End Set
   End Property


   <DataMember()> _
   Public Property FinalETA() As Nullable(Of DateTime)
	Get
		Return Me._FinalETA
	End Get
       Set(value As Nullable(Of DateTime))
           Me._FinalETA = Value
       End Set
   End Property


   <DataMember()> _
   Public Property SequenceType() As String
	Get
		Return Me._SequenceType
	End Get
       Set(value As String)
           Me._SequenceType = Value
       End Set
   End Property


   ''' <summary>
   ''' ManifestID is a String while AWBID is an Integer, so a null ManifestID means no value, and an
   ''' empty string is a separate case.
   ''' </summary>
   <DataMember()> _
   Public Property ManifestID() As String
	Get
		Return Me._ManifestID
	End Get
       Set(value As String)
           Me._ManifestID = Value
       End Set
   End Property


   ''' <summary>
   ''' AWBID and ID are separate Integers, and this class does not relate the two.
   ''' </summary>
   <DataMember()> _
   Public Property AWBID() As Integer
	Get
		Return Me._AWBID
	End Get
       Set(value As Integer)
           Me._AWBID = Value
       End Set
   End Property

#End Region
End Class
