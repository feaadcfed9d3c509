' Maps one row of the AccountRanges table onto an object: the TableInfo attribute names the table
' and its ID column, and each ColumnInfo attribute ties a property to the column of the same name.
' Every property is a plain get/set over its own private field, with no validation or change
' tracking. The object holds whatever the caller or the mapping framework last assigned.
Imports Elsazo.ClientApps.Lib.Framework
<TableInfo("AccountRanges", "ID", False)> _
Public Class AccountRangeRecord

	Private _ID As Integer
	<ColumnInfo("ID")> _
	Public Property ID() As Integer
		Get
			Return _ID
		End Get
		Set(ByVal value As Integer)
			_ID = value
		End Set
	End Property

	Private _ProductGroup As String
	<ColumnInfo("ProductGroup")> _
	Public Property ProductGroup() As String
		Get
			Return _ProductGroup
		End Get
		Set(ByVal value As String)
			_ProductGroup = value
		End Set
	End Property

	''' <summary>
	''' FromWaybill, ToWaybill and CurrentWaybill are independent Long values. Nothing in this class
	''' checks that CurrentWaybill lies between the other two, or that FromWaybill is not above
	''' ToWaybill.
	''' </summary>
	Private _FromWaybill As Long
	<ColumnInfo("FromWaybill")> _
	Public Property FromWaybill() As Long
		Get
			Return _FromWaybill
		End Get
		Set(ByVal value As Long)
			_FromWaybill = value
		End Set
	End Property

	Private _ToWaybill As Long
	<ColumnInfo("ToWaybill")> _
	Public Property ToWaybill() As Long
		Get
			Return _ToWaybill
		End Get
		Set(ByVal value As Long)
			_ToWaybill = value
		End Set
	End Property

	Private _CurrentWaybill As Long
	<ColumnInfo("CurrentWaybill")> _
	Public Property CurrentWaybill() As Long
		Get
			Return _CurrentWaybill
		End Get
		Set(ByVal value As Long)
			_CurrentWaybill = value
		End Set
	End Property

	''' <summary>
	''' An unset DateTime property reads as DateTime.MinValue, not as a null.
	''' </summary>
	Private _LastUsed As DateTime
	<ColumnInfo("LastUsed")> _
	Public Property LastUsed() As DateTime
		Get
			Return _LastUsed
		End Get
		Set(ByVal value As DateTime)
			_LastUsed = value
		End Set
	End Property

	Private _TS As DateTime
	<ColumnInfo("TS")> _
	Public Property TS() As DateTime
		Get
			Return _TS
		End Get
		Set(ByVal value As DateTime)
			_TS = value
		End Set
	End Property

	Private _RangeType As Integer
	<ColumnInfo("RangeType")> _
	Public Property RangeType() As Integer
		Get
			Return _RangeType
		End Get
		Set(ByVal value As Integer)
			_RangeType = value
		End Set
	End Property

       Private _Active As Boolean
       <ColumnInfo("Active")> _
       Public Property Active() As Boolean
           Get
               Return _Active
           End Get
           Set(ByVal value As Boolean)
               _Active = value
           End Set
       End Property

       Private _AccountID As Integer
       <ColumnInfo("AccountID")> _
       Public Property AccountID() As Integer
           Get
               Return _AccountID
           End Get
           Set(ByVal value As Integer)
               _AccountID = value
           End Set
       End Property

   End Class
