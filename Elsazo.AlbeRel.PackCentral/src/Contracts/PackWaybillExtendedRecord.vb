' Maps one row of the dbo.Pack_Waybills_Extended table to an object that LINQ to SQL can load,
' track and write back. Each column has a private field and a public property, and the Column
' attribute's Storage setting ties the two together. Every setter follows the same pattern:
' compare the incoming value with the stored one, and only if they differ raise PropertyChanging,
' assign the field, then raise PropertyChanged with the property's name. When LINQ to SQL fills an
' object from a query or syncs a generated value, it writes the Storage fields directly, so no
' events fire on those paths. AWBID is the mapped key, while ID is an identity value that the
' database assigns and the context copies back.
Imports System.ComponentModel
Imports System.Data.Linq.Mapping

Namespace Contracts
''' <summary>
''' LINQ to SQL puts this name, schema included, into the SQL it generates for this class, so the
''' attribute must change if the table is renamed or moved to another schema.
''' </summary>
<Table(Name:="dbo.Pack_Waybills_Extended")> _
Public Class PackWaybillExtendedRecord
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    ''' <summary>
    ''' A single Shared instance with an empty property name serves every PropertyChanging
    ''' notification from every property of every instance, so raising the event allocates nothing.
    ''' The cost is that handlers cannot tell from the arguments which property is about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' Holds the database-generated identity value. On a newly constructed record it stays 0, the
    ''' Int32 default, until an insert is submitted and LINQ to SQL copies the generated value back.
    ''' </summary>
    Private _ID As Int32
    ''' <summary>
    ''' Backing store for the mapped key. Two records with equal AWBID are the same row to a
    ''' DataContext's identity cache, whatever their ID values.
    ''' </summary>
    Private _AWBID As Int32
    Private _DestPort As String
    Private _AccountingInfo As String
    Private _HandlingInfo As String
    ''' <summary>
    ''' Nullable fields correspond to columns that accept NULL. Nothing here is written as NULL, and
    ''' a NULL read back becomes Nothing rather than 0 or False, so callers must test HasValue
    ''' before reading Value.
    ''' </summary>
    Private _Dimensions As Nullable(Of Single)
    Private _PackageType As String
    Private _Hazardous As Nullable(Of Boolean)
    Private _Perishable As Nullable(Of Boolean)
    Private _IssuingPlace As String
    Private _Signatory As String
    Private _ExchangeRate As Nullable(Of Single)
    Private _CarriageValue As Nullable(Of Single)
    Private _GoodsValue As Nullable(Of Single)
    Private _InsuranceValue As Nullable(Of Single)
    Private _WtValPPD As Nullable(Of Boolean)
    Private _OthersPPD As Nullable(Of Boolean)
    Private _IndividualContainerNo As String
    Private _SealNo As String
    Private _PONo As String
    Private _OtherChargesText As String
    Private _CurrencyCode As String
    Private _TS As Nullable(Of DateTime)
    Private _SpecialInstructions As String
    Private _LegalizationRequired As Nullable(Of Boolean)
    Private _InsuranceRequired As Nullable(Of Boolean)
    Private _PackingRequired As Nullable(Of Boolean)
    Private _LetterofCreditRequired As Nullable(Of Boolean)
    Private _PickupID As String
    Private _ThirdPartyFax As String
    Private _ThirdPartyEmail As String
    Private _AsAgreed As Nullable(Of Boolean)
    Private _PickupRequestEntity As String
    Private _ShippingTerm As String
    Private _PickupNo As String
    Private _Vessel As String
    Private _PreCarriageBy As String
    Private _PlaceOfReceipt As String
    Private _PlaceOfDelivery As String
    Private _MarksAndNumbers As String
    Private _Logistics As Nullable(Of Boolean)
    Private _OriginPort As String
    Private _PortOfLoading As String
    Private _PortOfDischarge As String
    Private _NumberOfOriginals As String
    Private _IssueDate As Nullable(Of DateTime)
    Private _CustomsReference As String
    Private _Notes As String
    Private _AOG As Nullable(Of Boolean)
    Private _IssuingAgentSignature As String
    Private _IncoTermPlaceOfDelivery As String
    Private _SecurityStatus As String
    Private _SecurityStatusComment As String
    Private _HazardousMaterialsCodes As String
    Private _ShipperDetails As String
    Private _ConsigneeDetails As String
    Private _GoodsValueCurrency As String
    ''' <summary>
    ''' Apart from _ID and _AWBID, this is the only field with a non-nullable type. A new record
    ''' therefore carries False, and that is what gets written to the NOT NULL Bit column if the
    ''' property is never set.
    ''' </summary>
    Private _Terminated As Boolean
    Private _WeightValuationPPCC As String
    Private _OtherPPCC As String

    ''' <summary>
    ''' IsDbGenerated keeps this member out of the INSERT, because the database produces the value.
    ''' AutoSync.Always makes LINQ to SQL read the column back after inserts and after updates. The
    ''' value it reads is stored through _ID, not through this setter, so that sync raises no change
    ''' events.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_ID", AutoSync:=AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=True)> _
    Public Property ID() As Int32
        Get
            Return _ID
        End Get
        Set(ByVal value As Int32)
            ' Plain Int32 comparison. Assigning the value already held, for example 42 over 42,
            ' skips the whole block, so neither event fires and listeners see nothing.
            If ((_ID = value) = False) Then
                ' PropertyChanging must be raised while the field still holds the old value. A
                ' listener such as the LINQ to SQL change tracker copies the entity's original
                ' state at this moment. Raising it after the assignment would record the new value
                ' as the original, and the change could then be missed on submit.
                Me.SendPropertyChanging()
                _ID = value
                Me.SendPropertyChanged("ID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' AWBID is the key LINQ to SQL uses in UPDATE and DELETE statements to locate the row and to
    ''' cache instances. It is not database-generated, so it must be set before an insert. LINQ to
    ''' SQL also does not accept a changed key on an entity it is already tracking.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_AWBID", DbType:="Int NOT NULL", IsPrimaryKey:=True)> _
    Public Property AWBID() As Int32
        Get
            Return _AWBID
        End Get
        Set(ByVal value As Int32)
            If ((_AWBID = value) = False) Then
                Me.SendPropertyChanging()
                _AWBID = value
                ' The string passed here must match the property name exactly, because data
                ' bindings and other PropertyChanged listeners compare it against property names
                ' to decide what to refresh.
                Me.SendPropertyChanged("AWBID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The setter enforces neither the three-character width nor any letter case. Any string is
    ''' accepted here, and only the database column limits it when changes are submitted.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_DestPort", DbType:="VarChar(3)")> _
    Public Property DestPort() As String
        Get
            Return _DestPort
        End Get
        Set(ByVal value As String)
            ' String.Equals compares ordinally and is case-sensitive. Changing "abc" to "ABC"
            ' therefore counts as a change and raises both events. Any assignment between Nothing
            ' and a non-Nothing string also raises both events.
            If (String.Equals(_DestPort, value) = False) Then
                Me.SendPropertyChanging()
                _DestPort = value
                Me.SendPropertyChanged("DestPort")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_AccountingInfo", DbType:="VarChar(255)")> _
    Public Property AccountingInfo() As String
        Get
            Return _AccountingInfo
        End Get
        Set(ByVal value As String)
            If (String.Equals(_AccountingInfo, value) = False) Then
                Me.SendPropertyChanging()
                _AccountingInfo = value
                Me.SendPropertyChanged("AccountingInfo")
            End If
        End Set
    End Property

    ''' <summary>
    ''' NVarChar columns such as this one store Unicode text, with the length counted in characters.
    ''' The VarChar columns store text in the database's code page, so a character outside that code
    ''' page may not survive a round trip through them.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_HandlingInfo", DbType:="NVarChar(1000)")> _
    Public Property HandlingInfo() As String
        Get
            Return _HandlingInfo
        End Get
        Set(ByVal value As String)
            If (String.Equals(_HandlingInfo, value) = False) Then
                Me.SendPropertyChanging()
                _HandlingInfo = value
                Me.SendPropertyChanged("HandlingInfo")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Real is SQL Server's four-byte floating type and maps to Single. It holds about seven
    ''' significant decimal digits, so it is not an exact decimal store.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_Dimensions", DbType:="Real")> _
    Public Property Dimensions() As Nullable(Of Single)
        Get
            Return _Dimensions
        End Get
        Set(ByVal value As Nullable(Of Single))
            ' Nullable(Of Single).Equals treats two Nothing values as equal but Nothing and 0 as
            ' different, so clearing a stored 0 to Nothing raises events. Single.Equals also
            ' treats NaN as equal to NaN, so assigning NaN a second time raises nothing.
            If (_Dimensions.Equals(value) = False) Then
                Me.SendPropertyChanging()
                _Dimensions = value
                Me.SendPropertyChanged("Dimensions")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_PackageType", DbType:="VarChar(50)")> _
    Public Property PackageType() As String
        Get
            Return _PackageType
        End Get
        Set(ByVal value As String)
            If (String.Equals(_PackageType, value) = False) Then
                Me.SendPropertyChanging()
                _PackageType = value
                Me.SendPropertyChanged("PackageType")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_Hazardous", DbType:="Bit")> _
    Public Property Hazardous() As Nullable(Of Boolean)
        Get
            Return _Hazardous
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            ' A nullable Bit has three states: Nothing, True and False. Going from Nothing to
            ' False is a real change here and raises both events, even though both states read as
            ' "not set" in many UI checks.
            If (_Hazardous.Equals(value) = False) Then
                Me.SendPropertyChanging()
                _Hazardous = value
                Me.SendPropertyChanged("Hazardous")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_Perishable", DbType:="Bit")> _
    Public Property Perishable() As Nullable(Of Boolean)
        Get
            Return _Perishable
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            If (_Perishable.Equals(value) = False) Then
                Me.SendPropertyChanging()
                _Perishable = value
                Me.SendPropertyChanged("Perishable")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_IssuingPlace", DbType:="VarChar(50)")> _
    Public Property IssuingPlace() As String
        Get
            Return _IssuingPlace
        End Get
        Set(ByVal value As String)
            If (String.Equals(_IssuingPlace, value) = False) Then
                Me.SendPropertyChanging()
                _IssuingPlace = value
                Me.SendPropertyChanged("IssuingPlace")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_Signatory", DbType:="VarChar(50)")> _
    Public Property Signatory() As String
        Get
            Return _Signatory
        End Get
        Set(ByVal value As String)
            If (String.Equals(_Signatory, value) = False) Then
                Me.SendPropertyChanging()
                _Signatory = value
                Me.SendPropertyChanged("Signatory")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_ExchangeRate", DbType:="Real")> _
    Public Property ExchangeRate() As Nullable(Of Single)
        Get
            Return _ExchangeRate
        End Get
        Set(ByVal value As Nullable(Of Single))
            If (_ExchangeRate.Equals(value) = False) Then
                Me.SendPropertyChanging()
                _ExchangeRate = value
                Me.SendPropertyChanged("ExchangeRate")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_CarriageValue", DbType:="Real")> _
    Public Property CarriageValue() As Nullable(Of Single)
        Get
            Return _CarriageValue
        End Get
        Set(ByVal value As Nullable(Of Single))
            If (_CarriageValue.Equals(value) = False) Then
                Me.SendPropertyChanging()
                _CarriageValue = value
                Me.SendPropertyChanged("CarriageValue")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Money-like amounts in these Real columns are rounded to Single precision. For example,
    ''' 1234567.89 is held as 1234567.875, because at that magnitude the spacing between Single
    ''' values is 0.125. Code that needs exact cents cannot rely on this property.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_GoodsValue", DbType:="Real")> _
    Public Property GoodsValue() As Nullable(Of Single)
        Get
            Return _GoodsValue
        End Get
        Set(ByVal value As Nullable(Of Single))
            If (_GoodsValue.Equals(value) = False) Then
                Me.SendPropertyChanging()
                _GoodsValue = value
                Me.SendPropertyChanged("GoodsValue")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_InsuranceValue", DbType:="Real")> _
    Public Property InsuranceValue() As Nullable(Of Single)
        Get
            Return _InsuranceValue
        End Get
        Set(ByVal value As Nullable(Of Single))
            If (_InsuranceValue.Equals(value) = False) Then
                Me.SendPropertyChanging()
                _InsuranceValue = value
                Me.SendPropertyChanged("InsuranceValue")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_WtValPPD", DbType:="Bit")> _
    Public Property WtValPPD() As Nullable(Of Boolean)
        Get
            Return _WtValPPD
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            If (_WtValPPD.Equals(value) = False) Then
                Me.SendPropertyChanging()
                _WtValPPD = value
                Me.SendPropertyChanged("WtValPPD")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_OthersPPD", DbType:="Bit")> _
    Public Property OthersPPD() As Nullable(Of Boolean)
        Get
            Return _OthersPPD
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            If (_OthersPPD.Equals(value) = False) Then
                Me.SendPropertyChanging()
                _OthersPPD = value
                Me.SendPropertyChanged("OthersPPD")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_IndividualContainerNo", DbType:="VarChar(50)")> _
    Public Property IndividualContainerNo() As String
        Get
            Return _IndividualContainerNo
        End Get
        Set(ByVal value As String)
            If (String.Equals(_IndividualContainerNo, value) = False) Then
                Me.SendPropertyChanging()
                _IndividualContainerNo = value
                Me.SendPropertyChanged("IndividualContainerNo")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_SealNo", DbType:="VarChar(50)")> _
    Public Property SealNo() As String
        Get
            Return _SealNo
        End Get
        Set(ByVal value As String)
            If (String.Equals(_SealNo, value) = False) Then
                Me.SendPropertyChanging()
                _SealNo = value
                Me.SendPropertyChanged("SealNo")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_PONo", DbType:="VarChar(50)")> _
    Public Property PONo() As String
        Get
            Return _PONo
        End Get
        Set(ByVal value As String)
            If (String.Equals(_PONo, value) = False) Then
                Me.SendPropertyChanging()
                _PONo = value
                Me.SendPropertyChanged("PONo")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_OtherChargesText", DbType:="VarChar(255)")> _
    Public Property OtherChargesText() As String
        Get
            Return _OtherChargesText
        End Get
        Set(ByVal value As String)
            If (String.Equals(_OtherChargesText, value) = False) Then
                Me.SendPropertyChanging()
                _OtherChargesText = value
                Me.SendPropertyChanged("OtherChargesText")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Unlike GoodsValueCurrency further down, this column is VarChar, so a two-letter value is
    ''' stored and returned without padding.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_CurrencyCode", DbType:="VarChar(3)")> _
    Public Property CurrencyCode() As String
        Get
            Return _CurrencyCode
        End Get
        Set(ByVal value As String)
            If (String.Equals(_CurrencyCode, value) = False) Then
                Me.SendPropertyChanging()
                _CurrencyCode = value
                Me.SendPropertyChanged("CurrencyCode")
            End If
        End Set
    End Property

    ''' <summary>
    ''' SQL Server's DateTime type starts in the year 1753 and has a resolution of about three
    ''' milliseconds. DateTime.MinValue cannot be stored, and a milliseconds part of .001 comes back
    ''' as .000.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_TS", DbType:="DateTime")> _
    Public Property TS() As Nullable(Of DateTime)
        Get
            Return _TS
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            ' Nullable(Of DateTime).Equals compares exact ticks. Assigning the original in-memory
            ' value to a reloaded record can therefore raise events, because the reloaded value
            ' was rounded by the database.
            If (_TS.Equals(value) = False) Then
                Me.SendPropertyChanging()
                _TS = value
                Me.SendPropertyChanged("TS")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_SpecialInstructions", DbType:="VarChar(255)")> _
    Public Property SpecialInstructions() As String
        Get
            Return _SpecialInstructions
        End Get
        Set(ByVal value As String)
            If (String.Equals(_SpecialInstructions, value) = False) Then
                Me.SendPropertyChanging()
                _SpecialInstructions = value
                Me.SendPropertyChanged("SpecialInstructions")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_LegalizationRequired", DbType:="Bit")> _
    Public Property LegalizationRequired() As Nullable(Of Boolean)
        Get
            Return _LegalizationRequired
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            If (_LegalizationRequired.Equals(value) = False) Then
                Me.SendPropertyChanging()
                _LegalizationRequired = value
                Me.SendPropertyChanged("LegalizationRequired")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_InsuranceRequired", DbType:="Bit")> _
    Public Property InsuranceRequired() As Nullable(Of Boolean)
        Get
            Return _InsuranceRequired
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            If (_InsuranceRequired.Equals(value) = False) Then
                Me.SendPropertyChanging()
                _InsuranceRequired = value
                Me.SendPropertyChanged("InsuranceRequired")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_PackingRequired", DbType:="Bit")> _
    Public Property PackingRequired() As Nullable(Of Boolean)
        Get
            Return _PackingRequired
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            If (_PackingRequired.Equals(value) = False) Then
                Me.SendPropertyChanging()
                _PackingRequired = value
                Me.SendPropertyChanged("PackingRequired")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_LetterofCreditRequired", DbType:="Bit")> _
    Public Property LetterofCreditRequired() As Nullable(Of Boolean)
        Get
            Return _LetterofCreditRequired
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            If (_LetterofCreditRequired.Equals(value) = False) Then
                Me.SendPropertyChanging()
                _LetterofCreditRequired = value
                Me.SendPropertyChanged("LetterofCreditRequired")
            End If
        End Set
    End Property

    ''' <summary>
    ''' At most twelve characters fit in the column. The setter accepts any length, so the limit
    ''' surfaces only when changes are submitted.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_PickupID", DbType:="VarChar(12)")> _
    Public Property PickupID() As String
        Get
            Return _PickupID
        End Get
        Set(ByVal value As String)
            If (String.Equals(_PickupID, value) = False) Then
                Me.SendPropertyChanging()
                _PickupID = value
                Me.SendPropertyChanged("PickupID")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_ThirdPartyFax", DbType:="VarChar(50)")> _
    Public Property ThirdPartyFax() As String
        Get
            Return _ThirdPartyFax
        End Get
        Set(ByVal value As String)
            If (String.Equals(_ThirdPartyFax, value) = False) Then
                Me.SendPropertyChanging()
                _ThirdPartyFax = value
                Me.SendPropertyChanged("ThirdPartyFax")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_ThirdPartyEmail", DbType:="VarChar(50)")> _
    Public Property ThirdPartyEmail() As String
        Get
            Return _ThirdPartyEmail
        End Get
        Set(ByVal value As String)
            If (String.Equals(_ThirdPartyEmail, value) = False) Then
                Me.SendPropertyChanging()
                _ThirdPartyEmail = value
                Me.SendPropertyChanged("ThirdPartyEmail")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_AsAgreed", DbType:="Bit")> _
    Public Property AsAgreed() As Nullable(Of Boolean)
        Get
            Return _AsAgreed
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            If (_AsAgreed.Equals(value) = False) Then
                Me.SendPropertyChanging()
                _AsAgreed = value
                Me.SendPropertyChanged("AsAgreed")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_PickupRequestEntity", DbType:="VarChar(3)")> _
    Public Property PickupRequestEntity() As String
        Get
            Return _PickupRequestEntity
        End Get
        Set(ByVal value As String)
            If (String.Equals(_PickupRequestEntity, value) = False) Then
                Me.SendPropertyChanging()
                _PickupRequestEntity = value
                Me.SendPropertyChanged("PickupRequestEntity")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_ShippingTerm", DbType:="VarChar(8)")> _
    Public Property ShippingTerm() As String
        Get
            Return _ShippingTerm
        End Get
        Set(ByVal value As String)
            If (String.Equals(_ShippingTerm, value) = False) Then
                Me.SendPropertyChanging()
                _ShippingTerm = value
                Me.SendPropertyChanged("ShippingTerm")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_PickupNo", DbType:="VarChar(255)")> _
    Public Property PickupNo() As String
        Get
            Return _PickupNo
        End Get
        Set(ByVal value As String)
            If (String.Equals(_PickupNo, value) = False) Then
                Me.SendPropertyChanging()
                _PickupNo = value
                Me.SendPropertyChanged("PickupNo")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_Vessel", DbType:="VarChar(50)")> _
    Public Property Vessel() As String
        Get
            Return _Vessel
        End Get
        Set(ByVal value As String)
            If (String.Equals(_Vessel, value) = False) Then
                Me.SendPropertyChanging()
                _Vessel = value
                Me.SendPropertyChanged("Vessel")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_PreCarriageBy", DbType:="VarChar(50)")> _
    Public Property PreCarriageBy() As String
        Get
            Return _PreCarriageBy
        End Get
        Set(ByVal value As String)
            If (String.Equals(_PreCarriageBy, value) = False) Then
                Me.SendPropertyChanging()
                _PreCarriageBy = value
                Me.SendPropertyChanged("PreCarriageBy")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_PlaceOfReceipt", DbType:="VarChar(50)")> _
    Public Property PlaceOfReceipt() As String
        Get
            Return _PlaceOfReceipt
        End Get
        Set(ByVal value As String)
            If (String.Equals(_PlaceOfReceipt, value) = False) Then
                Me.SendPropertyChanging()
                _PlaceOfReceipt = value
                Me.SendPropertyChanged("PlaceOfReceipt")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_PlaceOfDelivery", DbType:="VarChar(50)")> _
    Public Property PlaceOfDelivery() As String
        Get
            Return _PlaceOfDelivery
        End Get
        Set(ByVal value As String)
            If (String.Equals(_PlaceOfDelivery, value) = False) Then
                Me.SendPropertyChanging()
                _PlaceOfDelivery = value
                Me.SendPropertyChanged("PlaceOfDelivery")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_MarksAndNumbers", DbType:="NVarChar(1000)")> _
    Public Property MarksAndNumbers() As String
        Get
            Return _MarksAndNumbers
        End Get
        Set(ByVal value As String)
            If (String.Equals(_MarksAndNumbers, value) = False) Then
                Me.SendPropertyChanging()
                _MarksAndNumbers = value
                Me.SendPropertyChanged("MarksAndNumbers")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_Logistics", DbType:="Bit")> _
    Public Property Logistics() As Nullable(Of Boolean)
        Get
            Return _Logistics
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            If (_Logistics.Equals(value) = False) Then
                Me.SendPropertyChanging()
                _Logistics = value
                Me.SendPropertyChanged("Logistics")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_OriginPort", DbType:="VarChar(3)")> _
    Public Property OriginPort() As String
        Get
            Return _OriginPort
        End Get
        Set(ByVal value As String)
            If (String.Equals(_OriginPort, value) = False) Then
                Me.SendPropertyChanging()
                _OriginPort = value
                Me.SendPropertyChanged("OriginPort")
            End If
        End Set
    End Property

    ''' <summary>
    ''' PortOfLoading and PortOfDischarge accept up to 255 characters, while OriginPort and DestPort
    ''' take three. This class copies nothing between these pairs, so each one holds only what was
    ''' assigned to it.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_PortOfLoading", DbType:="VarChar(255)")> _
    Public Property PortOfLoading() As String
        Get
            Return _PortOfLoading
        End Get
        Set(ByVal value As String)
            If (String.Equals(_PortOfLoading, value) = False) Then
                Me.SendPropertyChanging()
                _PortOfLoading = value
                Me.SendPropertyChanged("PortOfLoading")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_PortOfDischarge", DbType:="VarChar(255)")> _
    Public Property PortOfDischarge() As String
        Get
            Return _PortOfDischarge
        End Get
        Set(ByVal value As String)
            If (String.Equals(_PortOfDischarge, value) = False) Then
                Me.SendPropertyChanging()
                _PortOfDischarge = value
                Me.SendPropertyChanged("PortOfDischarge")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The value is kept as text, not as a number. No numeric check happens here, and "3" and "03"
    ''' are different values that each raise events when swapped.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_NumberOfOriginals", DbType:="VarChar(50)")> _
    Public Property NumberOfOriginals() As String
        Get
            Return _NumberOfOriginals
        End Get
        Set(ByVal value As String)
            If (String.Equals(_NumberOfOriginals, value) = False) Then
                Me.SendPropertyChanging()
                _NumberOfOriginals = value
                Me.SendPropertyChanged("NumberOfOriginals")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_IssueDate", DbType:="DateTime")> _
    Public Property IssueDate() As Nullable(Of DateTime)
        Get
            Return _IssueDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            If (_IssueDate.Equals(value) = False) Then
                Me.SendPropertyChanging()
                _IssueDate = value
                Me.SendPropertyChanged("IssueDate")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_CustomsReference", DbType:="VarChar(50)")> _
    Public Property CustomsReference() As String
        Get
            Return _CustomsReference
        End Get
        Set(ByVal value As String)
            If (String.Equals(_CustomsReference, value) = False) Then
                Me.SendPropertyChanging()
                _CustomsReference = value
                Me.SendPropertyChanged("CustomsReference")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The column has the same length as HandlingInfo and MarksAndNumbers but is VarChar rather
    ''' than NVarChar, so it follows the code-page limits instead of storing full Unicode.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_Notes", DbType:="VarChar(1000)")> _
    Public Property Notes() As String
        Get
            Return _Notes
        End Get
        Set(ByVal value As String)
            If (String.Equals(_Notes, value) = False) Then
                Me.SendPropertyChanging()
                _Notes = value
                Me.SendPropertyChanged("Notes")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_AOG", DbType:="Bit")> _
    Public Property AOG() As Nullable(Of Boolean)
        Get
            Return _AOG
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            If (_AOG.Equals(value) = False) Then
                Me.SendPropertyChanging()
                _AOG = value
                Me.SendPropertyChanged("AOG")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_IssuingAgentSignature", DbType:="VarChar(255)")> _
    Public Property IssuingAgentSignature() As String
        Get
            Return _IssuingAgentSignature
        End Get
        Set(ByVal value As String)
            If (String.Equals(_IssuingAgentSignature, value) = False) Then
                Me.SendPropertyChanging()
                _IssuingAgentSignature = value
                Me.SendPropertyChanged("IssuingAgentSignature")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_IncoTermPlaceOfDelivery", DbType:="VarChar(50)")> _
    Public Property IncoTermPlaceOfDelivery() As String
        Get
            Return _IncoTermPlaceOfDelivery
        End Get
        Set(ByVal value As String)
            If (String.Equals(_IncoTermPlaceOfDelivery, value) = False) Then
                Me.SendPropertyChanging()
                _IncoTermPlaceOfDelivery = value
                Me.SendPropertyChanged("IncoTermPlaceOfDelivery")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_SecurityStatus", DbType:="VarChar(25)")> _
    Public Property SecurityStatus() As String
        Get
            Return _SecurityStatus
        End Get
        Set(ByVal value As String)
            If (String.Equals(_SecurityStatus, value) = False) Then
                Me.SendPropertyChanging()
                _SecurityStatus = value
                Me.SendPropertyChanged("SecurityStatus")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_SecurityStatusComment", DbType:="VarChar(255)")> _
    Public Property SecurityStatusComment() As String
        Get
            Return _SecurityStatusComment
        End Get
        Set(ByVal value As String)
            If (String.Equals(_SecurityStatusComment, value) = False) Then
                Me.SendPropertyChanging()
                _SecurityStatusComment = value
                Me.SendPropertyChanged("SecurityStatusComment")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_HazardousMaterialsCodes", DbType:="VarChar(255)")> _
    Public Property HazardousMaterialsCodes() As String
        Get
            Return _HazardousMaterialsCodes
        End Get
        Set(ByVal value As String)
            If (String.Equals(_HazardousMaterialsCodes, value) = False) Then
                Me.SendPropertyChanging()
                _HazardousMaterialsCodes = value
                Me.SendPropertyChanged("HazardousMaterialsCodes")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_ShipperDetails", DbType:="NVarChar(512)")> _
    Public Property ShipperDetails() As String
        Get
            Return _ShipperDetails
        End Get
        Set(ByVal value As String)
            If (String.Equals(_ShipperDetails, value) = False) Then
                Me.SendPropertyChanging()
                _ShipperDetails = value
                Me.SendPropertyChanged("ShipperDetails")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_ConsigneeDetails", DbType:="NVarChar(512)")> _
    Public Property ConsigneeDetails() As String
        Get
            Return _ConsigneeDetails
        End Get
        Set(ByVal value As String)
            If (String.Equals(_ConsigneeDetails, value) = False) Then
                Me.SendPropertyChanging()
                _ConsigneeDetails = value
                Me.SendPropertyChanged("ConsigneeDetails")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Char(3) is fixed-length, so SQL Server pads shorter values with spaces. A stored "AB" is
    ''' read back as "AB ", and assigning "AB" again is then seen as a change by String.Equals and
    ''' raises both events.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_GoodsValueCurrency", DbType:="Char(3)")> _
    Public Property GoodsValueCurrency() As String
        Get
            Return _GoodsValueCurrency
        End Get
        Set(ByVal value As String)
            If (String.Equals(_GoodsValueCurrency, value) = False) Then
                Me.SendPropertyChanging()
                _GoodsValueCurrency = value
                Me.SendPropertyChanged("GoodsValueCurrency")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The column is NOT NULL and the property is a plain Boolean, so no three-state value exists
    ''' here. A record that was never given a value is written with False.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_Terminated", DbType:="Bit NOT NULL")> _
    Public Property Terminated() As Boolean
        Get
            Return _Terminated
        End Get
        Set(ByVal value As Boolean)
            ' Same guard as the other non-nullable members. False over False raises nothing, which
            ' also holds for a new record whose field already defaults to False.
            If ((_Terminated = value) = False) Then
                Me.SendPropertyChanging()
                _Terminated = value
                Me.SendPropertyChanged("Terminated")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This text column sits beside the nullable Bit WtValPPD. Nothing in this class keeps the two
    ''' consistent, and each is stored exactly as assigned.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_WeightValuationPPCC", DbType:="VarChar(2)")> _
    Public Property WeightValuationPPCC() As String
        Get
            Return _WeightValuationPPCC
        End Get
        Set(ByVal value As String)
            If (String.Equals(_WeightValuationPPCC, value) = False) Then
                Me.SendPropertyChanging()
                _WeightValuationPPCC = value
                Me.SendPropertyChanged("WeightValuationPPCC")
            End If
        End Set
    End Property

    ''' <summary>
    ''' As with WeightValuationPPCC, the two-character width is enforced only by the database. The
    ''' value is stored independently of OthersPPD.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_OtherPPCC", DbType:="VarChar(2)")> _
    Public Property OtherPPCC() As String
        Get
            Return _OtherPPCC
        End Get
        Set(ByVal value As String)
            If (String.Equals(_OtherPPCC, value) = False) Then
                Me.SendPropertyChanging()
                _OtherPPCC = value
                Me.SendPropertyChanged("OtherPPCC")
            End If
        End Set
    End Property

    ''' <summary>
    ''' LINQ to SQL subscribes to this event when it begins tracking an instance. Every setter
    ''' raises it before writing, using the shared empty-name arguments.
    ''' </summary>
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    ''' <summary>
    ''' Raised after each successful assignment with the property's name. Bindings and other
    ''' observers use it to refresh the affected value.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Overridable, so a derived class can change how the notification is raised. An override that
    ''' fails to raise the event would hide changes from the change tracker and from any other
    ''' listener.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        ' Checks the hidden delegate field that VB declares for the PropertyChanging event. When
        ' nothing has subscribed, that field is Nothing and the method does nothing; RaiseEvent
        ' also does nothing in that case, so the check only avoids the call.
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the changing notification, each call builds new PropertyChangedEventArgs carrying the
    ''' name passed by the setter, so listeners can tell which property changed.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            ' Listeners run synchronously on the caller's thread, after the field has been
            ' assigned. A handler that reads the property sees the new value, and an exception
            ' thrown by a handler propagates out of the setter.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub

End Class

End Namespace
