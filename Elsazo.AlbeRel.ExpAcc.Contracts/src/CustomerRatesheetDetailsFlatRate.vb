' Holds one flat-rate entry attached to a rate sheet detail row: a shipment limit paired with a
' rate, plus audit fields, each exposed through a property that just reads or writes its backing
' field without checks.
Imports System.ServiceModel

Public Class CustomerRatesheetDetailsFlatRate 
	Private _ID As Integer
	''' <summary>
	''' RatesheetDetailsID is a plain Integer the class never checks; it reads 0 until set.
	''' </summary>
	Private _RatesheetDetailsID As Integer
	''' <summary>
	''' ShipmentLimit is Decimal while Rate is Single, so comparing or multiplying the two requires
	''' converting one to the other's type.
	''' </summary>
	Private _ShipmentLimit As Decimal
	Private _Rate As Single
	Private _CreatedBy As String
	Private _ModifiedBy As String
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

	Public Property RatesheetDetailsID() As Integer
	   Get
		  Return _RatesheetDetailsID
	   End Get
	   Set(ByVal value As Integer)
		  _RatesheetDetailsID = value
	   End Set
	End Property

	Public Property ShipmentLimit() As Decimal
	   Get
		  Return _ShipmentLimit
	   End Get
	   Set(ByVal value As Decimal)
		  _ShipmentLimit = value
	   End Set
	End Property

	Public Property Rate() As Single
	   Get
		  Return _Rate
	   End Get
	   Set(ByVal value As Single)
		  _Rate = value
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
