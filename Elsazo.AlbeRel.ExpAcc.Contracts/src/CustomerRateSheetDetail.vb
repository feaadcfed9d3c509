' Holds one detail row of a rate sheet: zone identifiers, weight-step and cost figures for several
' pricing schemes, audit fields, and an optional sub type. Each property simply returns or
' replaces its private field, so the class performs no calculation, range checking or cross-field
' consistency, and no pricing arithmetic over these values happens inside it.
Imports System.ServiceModel

Public Class CustomerRateSheetDetail 
	Private _ID As Integer
	''' <summary>
	''' RateSheetID is a plain Integer; the class does not resolve or check it against any
	''' CustomerRateSheet, and it reads 0 until assigned.
	''' </summary>
	Private _RateSheetID As Integer
	''' <summary>
	''' OrgPriceZoneID and PriceZoneID are stored separately and never synchronised; changing one
	''' leaves the other as it was.
	''' </summary>
	Private _OrgPriceZoneID As Integer
	Private _PriceZoneID As Integer
	''' <summary>
	''' The Charge, Beyond, shipment-limit, piece and additional-shipment figures use Single, a
	''' binary floating type, so a value such as 0.1 is held only approximately; converted to Double
	''' it becomes about 0.10000000149.
	''' </summary>
	Private _ChargeWeightSteps As Single
	Private _ChargeFirstCost As Single
	Private _ChargeSubCost As Single
	Private _BeyondWeightSteps As Single
	Private _BeyondFirstCost As Single
	Private _BeyondSubCost As Single
	Private _ShptWeightLimit As Single
	Private _PieceCost As Single
	Private _AdditionalShptCost As Single
	''' <summary>
	''' The Flat and Piece fields from here on use Decimal, which keeps base-10 values such as 0.1
	''' exactly; combining them with the Single fields above needs a conversion between the two
	''' types, and the result depends on which way it goes.
	''' </summary>
	Private _FlatWeightLimit As Decimal
	Private _FlatWeightStep As Decimal
	Private _FlatAddWeightCost As Decimal
	Private _FlatAddShptCost As Decimal
	Private _PerPieceRate As Decimal
	Private _PieceWeightLimit As Decimal
	Private _PieceWeightStep As Decimal
	Private _PieceAddWeightCost As Decimal
	Private _CreatedBy As String
	Private _ModifiedBy As String
	''' <summary>
	''' ModifiedDate and TS default to DateTime.MinValue when never set, since DateTime cannot be
	''' Nothing.
	''' </summary>
	Private _ModifiedDate As DateTime
	Private _TS As DateTime
    ''' <summary>
    ''' PackageType is a String that reads as Nothing until assigned.
    ''' </summary>
    Private _PackageType As String
    ''' <summary>
    ''' SubType is a nullable Short: Nothing means no sub type was given and is distinct from 0, so
    ''' callers must check HasValue before reading Value, which throws when there is no value.
    ''' </summary>
    Private _SubType As Short?

	Public Property ID() As Integer
	   Get
		  Return _ID
	   End Get
	   Set(ByVal value As Integer)
		  _ID = value
	   End Set
	End Property

	Public Property RateSheetID() As Integer
	   Get
		  Return _RateSheetID
	   End Get
	   Set(ByVal value As Integer)
		  _RateSheetID = value
	   End Set
	End Property

	Public Property OrgPriceZoneID() As Integer
	   Get
		  Return _OrgPriceZoneID
	   End Get
	   Set(ByVal value As Integer)
		  _OrgPriceZoneID = value
	   End Set
	End Property

	Public Property PriceZoneID() As Integer
	   Get
		  Return _PriceZoneID
	   End Get
	   Set(ByVal value As Integer)
		  _PriceZoneID = value
	   End Set
	End Property

	Public Property ChargeWeightSteps() As Single
	   Get
		  Return _ChargeWeightSteps
	   End Get
	   Set(ByVal value As Single)
		  _ChargeWeightSteps = value
	   End Set
	End Property

	Public Property ChargeFirstCost() As Single
	   Get
		  Return _ChargeFirstCost
	   End Get
	   Set(ByVal value As Single)
		  _ChargeFirstCost = value
	   End Set
	End Property

	Public Property ChargeSubCost() As Single
	   Get
		  Return _ChargeSubCost
	   End Get
	   Set(ByVal value As Single)
		  _ChargeSubCost = value
	   End Set
	End Property

	Public Property BeyondWeightSteps() As Single
	   Get
		  Return _BeyondWeightSteps
	   End Get
	   Set(ByVal value As Single)
		  _BeyondWeightSteps = value
	   End Set
	End Property

	Public Property BeyondFirstCost() As Single
	   Get
		  Return _BeyondFirstCost
	   End Get
	   Set(ByVal value As Single)
		  _BeyondFirstCost = value
	   End Set
	End Property

	Public Property BeyondSubCost() As Single
	   Get
		  Return _BeyondSubCost
	   End Get
	   Set(ByVal value As Single)
		  _BeyondSubCost = value
	   End Set
	End Property

	Public Property ShptWeightLimit() As Single
	   Get
		  Return _ShptWeightLimit
	   End Get
	   Set(ByVal value As Single)
		  _ShptWeightLimit = value
	   End Set
	End Property

	Public Property PieceCost() As Single
	   Get
		  Return _PieceCost
	   End Get
	   Set(ByVal value As Single)
		  _PieceCost = value
	   End Set
	End Property

	Public Property AdditionalShptCost() As Single
	   Get
		  Return _AdditionalShptCost
	   End Get
	   Set(ByVal value As Single)
		  _AdditionalShptCost = value
	   End Set
	End Property

	Public Property FlatWeightLimit() As Decimal
	   Get
		  Return _FlatWeightLimit
	   End Get
	   Set(ByVal value As Decimal)
		  _FlatWeightLimit = value
	   End Set
	End Property

	Public Property FlatWeightStep() As Decimal
	   Get
		  Return _FlatWeightStep
	   End Get
	   Set(ByVal value As Decimal)
		  _FlatWeightStep = value
	   End Set
	End Property

	Public Property FlatAddWeightCost() As Decimal
	   Get
		  Return _FlatAddWeightCost
	   End Get
	   Set(ByVal value As Decimal)
		  _FlatAddWeightCost = value
	   End Set
	End Property

	Public Property FlatAddShptCost() As Decimal
	   Get
		  Return _FlatAddShptCost
	   End Get
	   Set(ByVal value As Decimal)
		  _FlatAddShptCost = value
	   End Set
	End Property

	Public Property PerPieceRate() As Decimal
	   Get
		  Return _PerPieceRate
	   End Get
	   Set(ByVal value As Decimal)
		  _PerPieceRate = value
	   End Set
	End Property

	Public Property PieceWeightLimit() As Decimal
	   Get
		  Return _PieceWeightLimit
	   End Get
	   Set(ByVal value As Decimal)
		  _PieceWeightLimit = value
	   End Set
	End Property

	Public Property PieceWeightStep() As Decimal
	   Get
		  Return _PieceWeightStep
	   End Get
	   Set(ByVal value As Decimal)
		  _PieceWeightStep = value
	   End Set
	End Property

	Public Property PieceAddWeightCost() As Decimal
	   Get
		  Return _PieceAddWeightCost
	   End Get
	   Set(ByVal value As Decimal)
		  _PieceAddWeightCost = value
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

	Public Property PackageType() As String
		Get
			Return _PackageType
		End Get
		Set(value As String)
			_PackageType = value
		End Set
	End Property

    ''' <summary>
    ''' Assigning Nothing clears the sub type; assigning a Short such as 3 wraps it so HasValue
    ''' becomes True and Value returns 3.
    ''' </summary>
    Public Property SubType() As Short?
        Get
            Return _SubType
        End Get
        Set(value As Short?)
            _SubType = value
        End Set
    End Property

End Class
