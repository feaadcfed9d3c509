' Declares three WCF data contracts: DocumentSessionDetailsDto, DocumentSessionDetails and
' DocumentSessionDetailsCharge. The two details classes share ID, SessionGUID, AccountID,
' AffectedEntity, Status, Currency, TeamID, TotalCharges, TotalAmount, Tax, Reference1,
' DocumentID, DocumentNumber, ProductGroup, DocumentDate, AccountingPeriod, ExchangeRate,
' TotalWeight and Unit. DocumentSessionDetails adds Amount, OtherAmount1 to OtherAmount5,
' TotalDiscount, LocalTotalAmount, issue start and finish times, Finished, ErrorDescription and
' TS, while the Dto adds CustEntity and CustAccountName. DocumentSessionDetailsCharge pairs a
' SessionDetailsId with a ChargeId and a TS. No class holds an object reference to another; any
' relation between them rides only in Integer and Guid values.
Imports Elsazo.Core.Contracts
Imports System.ServiceModel
Imports System.Runtime.Serialization

''' <summary>
''' No Name is given, so the class name is the contract name; renaming the class or any property
''' changes the XML names and breaks peers that still expect the old ones.
''' </summary>
<DataContract( _
	Namespace:="Elsazo.AlbeRel.ExpAcc.Contracts")> _
Public Class DocumentSessionDetailsDto

    ''' <summary>
    ''' Both assignments leave the nullable fields at the Nothing they already hold by default;
    ''' DataContractSerializer does not run this constructor when deserializing, so incoming objects
    ''' get the same nulls from field defaults, or whatever values were sent.
    ''' </summary>
    Public Sub New()
        DocumentDate = Nothing
        AccountingPeriod = Nothing
    End Sub

    Private _ID As Integer
    ''' <summary>
    ''' With no Order on any DataMember, DataContractSerializer writes members alphabetically by
    ''' name, so AccountID, AccountingPeriod and AffectedEntity precede ID on the wire regardless of
    ''' the order declared here.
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

    Private _SessionGUID As Guid
    <DataMember()> _
    Public Property SessionGUID() As Guid
        Get
            Return _SessionGUID
        End Get
        Set(ByVal value As Guid)
            _SessionGUID = value
        End Set
    End Property

    Private _AccountID As Integer
    <DataMember()> _
    Public Property AccountID() As Integer
        Get
            Return _AccountID
        End Get
        Set(ByVal value As Integer)
            _AccountID = value
        End Set
    End Property

    Private _AffectedEntity As String
    <DataMember()> _
    Public Property AffectedEntity() As String
        Get
            Return _AffectedEntity
        End Get
        Set(ByVal value As String)
            _AffectedEntity = value
        End Set
    End Property

    ''' <summary>
    ''' Status is an Integer here but a Byte in DocumentSession and DocumentFailure; a Status of 300
    ''' fits this property, yet CByte(300) throws OverflowException when copying it into either of
    ''' those.
    ''' </summary>
    Private _Status As Integer
    <DataMember()> _
    Public Property Status() As Integer
        Get
            Return _Status
        End Get
        Set(ByVal value As Integer)
            _Status = value
        End Set
    End Property

    ''' <summary>
    ''' Tax is a plain Decimal that defaults to 0 when unset, so a receiver cannot tell a zero tax
    ''' from one never filled, unlike the Decimal? ExchangeRate and TotalWeight below.
    ''' </summary>
    Private _Tax As Decimal
    <DataMember()> _
    Public Property Tax() As Decimal
        Get
            Return _Tax
        End Get
        Set(ByVal value As Decimal)
            _Tax = value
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

    Private _TeamID As Integer
    <DataMember()> _
    Public Property TeamID() As Integer
        Get
            Return _TeamID
        End Get
        Set(ByVal value As Integer)
            _TeamID = value
        End Set
    End Property

    ''' <summary>
    ''' TotalCharges is an Integer, while TotalAmount beside it is a Decimal, so the two are never
    ''' interchangeable without a conversion.
    ''' </summary>
    Private _TotalCharges As Integer
    <DataMember()> _
    Public Property TotalCharges() As Integer
        Get
            Return _TotalCharges
        End Get
        Set(ByVal value As Integer)
            _TotalCharges = value
        End Set
    End Property

    Private _TotalAmount As Decimal
    <DataMember()> _
    Public Property TotalAmount() As Decimal
        Get
            Return _TotalAmount
        End Get
        Set(ByVal value As Decimal)
            _TotalAmount = value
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

    Private _DocumentNumber As String
    <DataMember()> _
    Public Property DocumentNumber() As String
        Get
            Return _DocumentNumber
        End Get
        Set(ByVal value As String)
            _DocumentNumber = value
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

    Private _DocumentDate As DateTime?
    <DataMember()> _
    Public Property DocumentDate() As DateTime?
        Get
            Return _DocumentDate
        End Get
        Set(ByVal value As DateTime?)
            _DocumentDate = value
        End Set
    End Property

    Private _AccountingPeriod As DateTime?
	<DataMember()> _
	Public Property AccountingPeriod() As DateTime?
		Get
			Return _AccountingPeriod
		End Get
		Set(value As DateTime?)
			_AccountingPeriod = value
		End Set
	End Property

	''' <summary>
	''' ExchangeRate is Decimal?, so Nothing differs from 0: a null rate travels as nil, and Visual
	''' Basic arithmetic with a null Decimal? yields Nothing rather than a number.
	''' </summary>
	Private _ExchangeRate As Decimal?
    <DataMember()> _
    Public Property ExchangeRate() As Decimal?
        Get
            Return _ExchangeRate
        End Get
        Set(ByVal value As Decimal?)
            _ExchangeRate = value
        End Set
    End Property

    Private _TotalWeight As Decimal?
    <DataMember()> _
    Public Property TotalWeight() As Decimal?
        Get
            Return _TotalWeight
        End Get
        Set(ByVal value As Decimal?)
            _TotalWeight = value
        End Set
	End Property

	Private _Unit As String
	<DataMember()> _
	Public Property Unit() As String
		Get
			Return _Unit
		End Get
		Set(value As String)
			_Unit = value
		End Set
	End Property
	''' <summary>
	''' CustEntity and CustAccountName exist only on the Dto; DocumentSessionDetails has no members
	''' to receive them.
	''' </summary>
	Private _CustEntity As String
	<DataMember()> _
	Public Property CustEntity() As String
		Get
			Return _CustEntity
		End Get
		Set(value As String)
			_CustEntity = value
		End Set
	End Property
	Private _CustAccountName As String
	<DataMember()> _
	Public Property CustAccountName() As String
		Get
			Return _CustAccountName
		End Get
		Set(value As String)
			_CustAccountName = value
		End Set
	End Property
End Class


''' <summary>
''' Carries both DataContract and Serializable. DataContractSerializer follows the DataMember marks,
''' while serializers that honour Serializable, such as BinaryFormatter, copy the private fields
''' directly, so renaming a backing field changes that second format even when the data contract
''' stays the same.
''' </summary>
<DataContract( _
	Namespace:="Elsazo.AlbeRel.ExpAcc.Contracts"), Serializable()> _
Public Class DocumentSessionDetailsCharge
	Private _SessionDetailsId As Integer
	<DataMember()> _
	Public Property SessionDetailsId As Integer
		Get
			Return Me._SessionDetailsId
		End Get
		Set(value As Integer)
			Me._SessionDetailsId = value
		End Set
	End Property

	Private _ChargeId As Integer
	<DataMember()> _
	Public Property ChargeId As Integer
		Get
			Return Me._ChargeId
		End Get
		Set(value As Integer)
			Me._ChargeId = value
		End Set
	End Property


	''' <summary>
	''' Date is the Visual Basic alias of DateTime, so this TS serializes the same way as the
	''' DateTime TS members in the other classes and defaults to DateTime.MinValue when unset.
	''' </summary>
	Private _TS As Date
	<DataMember()> _
	Public Property TS As Date
		Get
			Return Me._TS
		End Get
		Set(value As Date)
			Me._TS = value
		End Set
	End Property
End Class
''' <summary>
''' The ServiceKnownType attributes name DocumentSession and this class itself; what goes on the
''' wire is still decided by the DataContract and DataMember marks below, with contract name
''' DocumentSessionDetails in the same namespace as the Dto.
''' </summary>
<ServiceKnownType(GetType(DocumentSession)), ServiceKnownType(GetType(Elsazo.AlbeRel.ExpAcc.Contracts.DocumentSessionDetails)), DataContract(Namespace:="Elsazo.AlbeRel.ExpAcc.Contracts")>  _
Public Class DocumentSessionDetails

	Private _ID As Integer
	<DataMember()> _
		Public Property ID() As Integer
		Get
			Return _ID
		End Get
		Set(ByVal value As Integer)
			_ID = value
		End Set
	End Property

	Private _SessionGUID As Guid
	<DataMember()> _
		Public Property SessionGUID() As Guid
		Get
			Return _SessionGUID
		End Get
		Set(ByVal value As Guid)
			_SessionGUID = value
		End Set
	End Property

	Private _AccountID As Integer
	<DataMember()> _
		Public Property AccountID() As Integer
		Get
			Return _AccountID
		End Get
		Set(ByVal value As Integer)
			_AccountID = value
		End Set
	End Property

	Private _AffectedEntity As String
	<DataMember()> _
		Public Property AffectedEntity() As String
		Get
			Return _AffectedEntity
		End Get
		Set(ByVal value As String)
			_AffectedEntity = value
		End Set
	End Property

	''' <summary>
	''' Status is an Integer, matching the Dto but not the Byte Status of DocumentSession.
	''' </summary>
	Private _Status As Integer
	<DataMember()> _
		Public Property Status() As Integer
		Get
			Return _Status
		End Get
		Set(ByVal value As Integer)
			_Status = value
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

	Private _TeamID As Integer
	<DataMember()> _
		Public Property TeamID() As Integer
		Get
			Return _TeamID
		End Get
		Set(ByVal value As Integer)
			_TeamID = value
		End Set
	End Property

	Private _TotalCharges As Integer
	<DataMember()> _
		Public Property TotalCharges() As Integer
		Get
			Return _TotalCharges
		End Get
		Set(ByVal value As Integer)
			_TotalCharges = value
		End Set
	End Property

	Private _TotalAmount As Decimal
	<DataMember()> _
		Public Property TotalAmount() As Decimal
		Get
			Return _TotalAmount
		End Get
		Set(ByVal value As Decimal)
			_TotalAmount = value
		End Set
	End Property


	''' <summary>
	''' Amount, OtherAmount1 to OtherAmount5, TotalDiscount and Tax are stored independently; no
	''' property derives TotalAmount or LocalTotalAmount from them, so a caller that changes one
	''' must update any total itself.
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

	Private _OtherAmount1 As Decimal
	<DataMember()> _
		Public Property OtherAmount1() As Decimal
		Get
			Return _OtherAmount1
		End Get
		Set(ByVal value As Decimal)
			_OtherAmount1 = value
		End Set
	End Property

	Private _OtherAmount2 As Decimal
	<DataMember()> _
		Public Property OtherAmount2() As Decimal
		Get
			Return _OtherAmount2
		End Get
		Set(ByVal value As Decimal)
			_OtherAmount2 = value
		End Set
	End Property

	Private _OtherAmount3 As Decimal
	<DataMember()> _
		Public Property OtherAmount3() As Decimal
		Get
			Return _OtherAmount3
		End Get
		Set(ByVal value As Decimal)
			_OtherAmount3 = value
		End Set
	End Property

	Private _OtherAmount4 As Decimal
	<DataMember()> _
		Public Property OtherAmount4() As Decimal
		Get
			Return _OtherAmount4
		End Get
		Set(ByVal value As Decimal)
			_OtherAmount4 = value
		End Set
	End Property

	Private _OtherAmount5 As Decimal
	<DataMember()> _
		Public Property OtherAmount5() As Decimal
		Get
			Return _OtherAmount5
		End Get
		Set(ByVal value As Decimal)
			_OtherAmount5 = value
		End Set
	End Property

	Private _TotalDiscount As Decimal
	<DataMember()> _
		Public Property TotalDiscount() As Decimal
		Get
			Return _TotalDiscount
		End Get
		Set(ByVal value As Decimal)
			_TotalDiscount = value
		End Set
	End Property

	Private _Tax As Decimal
	<DataMember()> _
		Public Property Tax() As Decimal
		Get
			Return _Tax
		End Get
		Set(ByVal value As Decimal)
			_Tax = value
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

	Private _DocumentNumber As String
	<DataMember()> _
		Public Property DocumentNumber() As String
		Get
			Return _DocumentNumber
		End Get
		Set(ByVal value As String)
			_DocumentNumber = value
		End Set
	End Property

	''' <summary>
	''' Finished, IssueStartedOn and IssueFinishedOn are nullable and travel as nil when unset,
	''' unlike TS, which always carries a value.
	''' </summary>
	Private _Finished As DateTime?
	<DataMember()> _
		Public Property Finished() As DateTime?
		Get
			Return _Finished
		End Get
		Set(ByVal value As DateTime?)
			_Finished = value
		End Set
	End Property


	Private _ErrorDescription As String
	<DataMember()> _
		Public Property ErrorDescription() As String
		Get
			Return _ErrorDescription
		End Get
		Set(ByVal value As String)
			_ErrorDescription = value
		End Set
	End Property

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


	''' <summary>
	''' LocalTotalAmount is a non-nullable Decimal that defaults to 0, so an unfilled local total
	''' looks the same as a real zero.
	''' </summary>
	Private _LocalTotalAmount As Decimal
	<DataMember()> _
	Public Property LocalTotalAmount() As Decimal
		Get
			Return _LocalTotalAmount
		End Get
		Set(ByVal value As Decimal)
			_LocalTotalAmount = value
		End Set
	End Property

	''' <summary>
	''' Nothing here requires IssueFinishedOn to be later than IssueStartedOn, or to be set only
	''' after it.
	''' </summary>
	Private _IssueStartedOn As DateTime?
	<DataMember()> _
	Public Property IssueStartedOn() As DateTime?
		Get
			Return _IssueStartedOn
		End Get
		Set(ByVal value As DateTime?)
			_IssueStartedOn = value
		End Set
	End Property

	Private _IssueFinishedOn As DateTime?
	<DataMember()> _
	Public Property IssueFinishedOn() As DateTime?
		Get
			Return _IssueFinishedOn
		End Get
		Set(ByVal value As DateTime?)
			_IssueFinishedOn = value
		End Set
	End Property

	Private _DocumentDate As DateTime?
	<DataMember()> _
	Public Property DocumentDate() As DateTime?
		Get
			Return _DocumentDate
		End Get
		Set(ByVal value As DateTime?)
			_DocumentDate = value
		End Set
	End Property

	Private _AccountingPeriod As DateTime?
	<DataMember()> _
	Public Property AccountingPeriod() As DateTime?
		Get
			Return _AccountingPeriod
		End Get
		Set(value As DateTime?)
			_AccountingPeriod = value
		End Set
	End Property

    Private _ExchangeRate As Decimal?
    <DataMember()> _
    Public Property ExchangeRate() As Decimal?
        Get
            Return _ExchangeRate
        End Get
        Set(ByVal value As Decimal?)
            _ExchangeRate = value
        End Set
    End Property

    Private _TotalWeight As Decimal?
    <DataMember()> _
    Public Property TotalWeight() As Decimal?
        Get
            Return _TotalWeight
        End Get
        Set(ByVal value As Decimal?)
            _TotalWeight = value
        End Set
	End Property

	''' <summary>
	''' Unit is a free String beside TotalWeight; nothing ties a weight value to a unit or checks
	''' that both are set together.
	''' </summary>
	Private _Unit As String
	<DataMember()> _
	Public Property Unit() As String
		Get
			Return _Unit
		End Get
		Set(value As String)
			_Unit = value
		End Set
	End Property

End Class
