' Declares a WCF data contract for one document session: a Guid, entity, user and Integer
' DocumentType, an optional ToDate, the flags DocDateRequired, ContainsCharges, CanIssueTrial,
' CanIssueFinal and ConsolidateDocuments, Integer TotalCharges and ChargedAccounts, a TS
' timestamp, a Byte Status, an optional SessionPreparedOn and an error text. Each property stores
' exactly what it is given, and only DataMember-marked properties are serialized.
Imports Elsazo.Core.Contracts
Imports System.ServiceModel
Imports System.Runtime.Serialization

''' <summary>
''' No Name is passed, so the class name serves as the contract name, and the Namespace string
''' becomes its XML namespace; client and service must agree on both for the object to deserialize.
''' </summary>
<DataContract( _
	Namespace:="Elsazo.AlbeRel.ExpAcc.Contracts")> _
Public Class DocumentSession

	Private _GUID As System.Guid
    <DataMember()> _
	Public Property GUID() As System.Guid
		Get
			Return Me._GUID
		End Get
		Set(ByVal value As System.Guid)
			Me._GUID = value
		End Set
	End Property


	Private _Entity As String
	<DataMember()> _
	Public Property Entity() As String
		Get
			Return _Entity
		End Get
		Set(ByVal value As String)
			_Entity = value
		End Set
	End Property

	Private _UserID As String
	<DataMember()> _
	Public Property UserID() As String
		Get
			Return _UserID
		End Get
		Set(ByVal value As String)
			_UserID = value
		End Set
	End Property

	Private _DocumentType As Integer
	<DataMember()> _
	Public Property DocumentType() As Integer
		Get
			Return _DocumentType
		End Get
		Set(ByVal value As Integer)
			_DocumentType = value
		End Set
	End Property


	''' <summary>
	''' ToDate and SessionPreparedOn are nullable, so an unset value travels as nil, while the
	''' non-nullable TS defaults to DateTime.MinValue when never assigned.
	''' </summary>
	Private _ToDate As DateTime?
	<DataMember()> _
	Public Property ToDate() As DateTime?
		Get
			Return _ToDate
		End Get
		Set(ByVal value As DateTime?)
			_ToDate = value
		End Set
	End Property

	Private _DocDateRequired As Boolean
	<DataMember()> _
	Public Property DocDateRequired() As Boolean
		Get
			Return _DocDateRequired
		End Get
		Set(ByVal value As Boolean)
			_DocDateRequired = value
		End Set
	End Property

	Private _ContainsCharges As Boolean
	<DataMember()> _
	Public Property ContainsCharges() As Boolean
		Get
			Return _ContainsCharges
		End Get
		Set(ByVal value As Boolean)
			_ContainsCharges = value
		End Set
	End Property

	''' <summary>
	''' TotalCharges and ChargedAccounts are Integer and accept any value the caller sets, negatives
	''' included; nothing here checks them against ContainsCharges.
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

	Private _ChargedAccounts As Integer
	<DataMember()> _
	Public Property ChargedAccounts() As Integer
		Get
			Return _ChargedAccounts
		End Get
		Set(ByVal value As Integer)
			_ChargedAccounts = value
		End Set
	End Property

	''' <summary>
	''' CanIssueTrial and CanIssueFinal are independent flags, and the class does not prevent both
	''' being true at once.
	''' </summary>
	Private _CanIssueTrial As Boolean
	<DataMember()> _
	Public Property CanIssueTrial() As Boolean
		Get
			Return _CanIssueTrial
		End Get
		Set(ByVal value As Boolean)
			_CanIssueTrial = value
		End Set
	End Property

	Private _CanIssueFinal As Boolean
	<DataMember()> _
	Public Property CanIssueFinal() As Boolean
		Get
			Return _CanIssueFinal
		End Get
		Set(ByVal value As Boolean)
			_CanIssueFinal = value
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

	Private _ConsolidateDocuments As Boolean
	<DataMember()> _
	Public Property ConsolidateDocuments() As Boolean
		Get
			Return _ConsolidateDocuments
		End Get
		Set(value As Boolean)
			_ConsolidateDocuments = value
		End Set
	End Property

	''' <summary>
	''' Status is a Byte here but an Integer in DocumentSessionDetails, so values must fit 0 to 255
	''' when copied in with CByte.
	''' </summary>
	Private _Status As Byte
	<DataMember()> _
	Public Property Status() As Byte
		Get
			Return _Status
		End Get
		Set(value As Byte)
			_Status = value
		End Set
	End Property

	Private _SessionPreparedOn As DateTime?
	<DataMember()> _
	Public Property SessionPreparedOn() As DateTime?
		Get
			Return _SessionPreparedOn
		End Get
		Set(value As DateTime?)
			_SessionPreparedOn = value
		End Set
	End Property

	Private _ErrorDescription As String
	<DataMember()> _
	Public Property ErrorDescription() As String
		Get
			Return _ErrorDescription
		End Get
		Set(value As String)
			_ErrorDescription = value
		End Set
	End Property
End Class
