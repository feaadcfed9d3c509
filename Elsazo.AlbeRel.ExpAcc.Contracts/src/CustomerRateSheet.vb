' Holds one rate sheet record as a mutable set of typed values. Each public property reads and
' writes its own private field directly, with no validation, conversion, change tracking or
' dependency between properties. Nothing runs on construction, so every field starts at its type
' default until a caller assigns it.
Imports System.ServiceModel

Public Class CustomerRateSheet 
	''' <summary>
	''' ID is a plain Integer starting at 0; the class neither generates nor checks it, so two
	''' instances can carry the same value.
	''' </summary>
	Private _ID As Integer
	Private _Entity As String
	Private _TariffCode As String
	Private _ProductGroup As String
	''' <summary>
	''' TariffType is stored as a raw Integer; the class defines no allowed set of values, so any
	''' number, including 0 and negatives, is kept as given.
	''' </summary>
	Private _TariffType As Integer
	Private _ChargeCode As String
	Private _Description As String
	''' <summary>
	''' The two template IDs are independent Integers; setting one never changes the other, and both
	''' read as 0 until assigned.
	''' </summary>
	Private _OrgPriceZoneTemplateID As Integer
	Private _PriceZoneTemplateID As Integer
	Private _WeightUnit As String
	Private _Currency As String
	''' <summary>
	''' Active defaults to False, so a newly created sheet reads as inactive until a caller sets it
	''' to True.
	''' </summary>
	Private _Active As Boolean
	Private _CreatedBy As String
	Private _ModifiedBy As String
	''' <summary>
	''' ModifiedDate and TS are non-nullable DateTime values, so an unset one reads as
	''' DateTime.MinValue rather than Nothing; a caller testing for "not yet set" has to compare
	''' against that value.
	''' </summary>
	Private _ModifiedDate As DateTime
	Private _TS As DateTime
	Public Property ID() As Integer
	   Get
		  Return _ID
	   End Get
	   Set(ByVal value As Integer)
		  _ID = value
	   End Set
	End Property

	Public Property Entity() As String
	   Get
		  Return _Entity
	   End Get
	   Set(ByVal value As String)
		  _Entity = value
	   End Set
	End Property

	Public Property TariffCode() As String
	   Get
		  Return _TariffCode
	   End Get
	   Set(ByVal value As String)
		  _TariffCode = value
	   End Set
	End Property

	Public Property ProductGroup() As String
	   Get
		  Return _ProductGroup
	   End Get
	   Set(ByVal value As String)
		  _ProductGroup = value
	   End Set
	End Property

	Public Property TariffType() As Integer
	   Get
		  Return _TariffType
	   End Get
	   Set(ByVal value As Integer)
		  _TariffType = value
	   End Set
	End Property

	Public Property ChargeCode() As String
	   Get
		  Return _ChargeCode
	   End Get
	   Set(ByVal value As String)
		  _ChargeCode = value
	   End Set
	End Property

	Public Property Description() As String
	   Get
		  Return _Description
	   End Get
	   Set(ByVal value As String)
		  _Description = value
	   End Set
	End Property

	Public Property OrgPriceZoneTemplateID() As Integer
	   Get
		  Return _OrgPriceZoneTemplateID
	   End Get
	   Set(ByVal value As Integer)
		  _OrgPriceZoneTemplateID = value
	   End Set
	End Property

	Public Property PriceZoneTemplateID() As Integer
	   Get
		  Return _PriceZoneTemplateID
	   End Get
	   Set(ByVal value As Integer)
		  _PriceZoneTemplateID = value
	   End Set
	End Property

	Public Property WeightUnit() As String
	   Get
		  Return _WeightUnit
	   End Get
	   Set(ByVal value As String)
		  _WeightUnit = value
	   End Set
	End Property

	Public Property Currency() As String
	   Get
		  Return _Currency
	   End Get
	   Set(ByVal value As String)
		  _Currency = value
	   End Set
	End Property

	Public Property Active() As Boolean
	   Get
		  Return _Active
	   End Get
	   Set(ByVal value As Boolean)
		  _Active = value
	   End Set
	End Property

	Public Property CreatedBy() As String
	   Get
		  Return _CreatedBy
	   End Get
	   Set(ByVal value As String)
		  _CreatedBy = value
	   End Set
	End Property

	Public Property ModifiedBy() As String
	   Get
		  Return _ModifiedBy
	   End Get
	   Set(ByVal value As String)
		  _ModifiedBy = value
	   End Set
	End Property

	Public Property ModifiedDate() As DateTime
	   Get
		  Return _ModifiedDate
	   End Get
	   Set(ByVal value As DateTime)
		  _ModifiedDate = value
	   End Set
	End Property

	Public Property TS() As DateTime
	   Get
		  Return _TS
	   End Get
	   Set(ByVal value As DateTime)
		  _TS = value
	   End Set
	End Property

End Class
