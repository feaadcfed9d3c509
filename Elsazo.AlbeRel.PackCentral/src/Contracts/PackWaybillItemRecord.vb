' Maps each row of the dbo.Pack_Waybills_Items table to an object through LINQ to SQL attributes
' and reports every property edit to change trackers. Each public property reads and writes a
' private field named in its Column attribute's Storage. A setter acts only when the new value
' differs from the stored one. It then calls SendPropertyChanging before assigning and
' SendPropertyChanged with the property's name after. A DataContext or a bound UI listening to the
' two events therefore sees each real edit exactly once, in that order. ItemID is filled by the
' database, while the other columns follow their DbType nullability.
Imports System
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

Namespace Contracts

	''' <summary>
	''' The Table attribute names the table that a DataContext reads and writes for this type, and
	''' each Column attribute below binds one property to a column of that table.
	''' </summary>
	<Table(Name:="dbo.Pack_Waybills_Items")> _
	Public Class PackWaybillItemRecord
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

		''' <summary>
		''' One shared instance is reused for every PropertyChanging notification, so no allocation
		''' happens per edit. Handlers of that event learn only that something on the object is
		''' about to change, not which property.
		''' </summary>
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

		''' <summary>
		''' LINQ to SQL fills these fields directly through each column's Storage setting when it
		''' loads rows. Loading a record therefore bypasses the setters and raises no change events.
		''' </summary>
		Private _ItemID As Integer

		''' <summary>
		''' Nullable fields match columns declared without NOT NULL. Nothing here is stored as NULL
		''' in the database.
		''' </summary>
		Private _AWBID As System.Nullable(Of Integer)

		Private _Pieces As System.Nullable(Of Integer)

		Private _RateClass As System.Nullable(Of Integer)

		Private _Wgt_Gross As System.Nullable(Of Double)

		Private _Wgt_Chargeable As System.Nullable(Of Double)

		Private _Dimensions As System.Nullable(Of Double)

		Private _Rate As System.Nullable(Of Double)

		Private _CostRate As System.Nullable(Of Double)

		Private _BasicCharge As System.Nullable(Of Double)

		Private _BasicWeight As System.Nullable(Of Double)

		Private _CommodityNo As String

		Private _Description As String

		Private _Err_Description As String

		Private _Created_By As String

		''' <summary>
		''' The column is NOT NULL and the field is a plain Date. If it is never set, it keeps the
		''' Date default of 1 January 0001, which lies outside the SQL Server DateTime range, so
		''' callers must assign it before inserting.
		''' </summary>
		Private _Created_Date As Date

		Private _Mod_By As String

		Private _Mod_Date As System.Nullable(Of Date)

		''' <summary>
		''' The column is Money NOT NULL and the field is a plain Decimal, so an unset value is
		''' inserted as 0 rather than NULL.
		''' </summary>
		Private _CustomsValue As Decimal

		Private _Packing As String

		Private _ContainerNumber As String

		Private _SealNumber As String

		Private _MinCBM As System.Nullable(Of Decimal)

		Private _VolumeWeight As System.Nullable(Of Decimal)

		Private _VolumeCBM As System.Nullable(Of Decimal)

		Private _ChargeCBM As System.Nullable(Of Decimal)

		Private _RateUnit As String

		Private _NoOfUnits As System.Nullable(Of Integer)

		Private _Packing2 As String

		Private _Pieces2 As System.Nullable(Of Integer)

		Private _CountryOfOrigin As String

		Private _Reference As String

		Private _GoodsDescription As String

		Private _MarksAndNumbers As String

		Private _Reference1 As String

		Private _Reference2 As String

		Private _Reference3 As String

		Private _Reference4 As String

		Private _Reference5 As String

		Public Sub New()
			MyBase.New
		End Sub

		''' <summary>
		''' IsDbGenerated means the value is not sent on insert, because the database's IDENTITY
		''' produces it. AutoSync.OnInsert then has LINQ to SQL read the new key back into _ItemID
		''' after SubmitChanges. IsPrimaryKey makes this the key used for identity tracking and for
		''' updates and deletes.
		''' </summary>
		<Column(Storage:="_ItemID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property ItemID() As Integer
			Get
				Return Me._ItemID
			End Get
			Set
				' Value types without Nullable compare with =. Assigning the current value again
				' raises no events and leaves the record unchanged for the tracker.
				If ((Me._ItemID = value)  _
							= false) Then
					' Raising PropertyChanging before the assignment lets a change tracker capture
					' the original value while it is still in the field. Swapping this call with
					' the assignment would hand the tracker the new value as the original.
					Me.SendPropertyChanging
					Me._ItemID = value
					Me.SendPropertyChanged("ItemID")
				End If
			End Set
		End Property

		<Column(Storage:="_AWBID", DbType:="Int")>  _
		Public Property AWBID() As System.Nullable(Of Integer)
			Get
				Return Me._AWBID
			End Get
			Set
				' Nullable.Equals treats two Nothing values as equal and Nothing against a value
				' as different. For example, if _AWBID is Nothing and value is 5, Equals returns
				' False, so both events fire and AWBID becomes 5. Setting Nothing over Nothing
				' fires nothing.
				If (Me._AWBID.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._AWBID = value
					Me.SendPropertyChanged("AWBID")
				End If
			End Set
		End Property

		<Column(Storage:="_Pieces", DbType:="Int")>  _
		Public Property Pieces() As System.Nullable(Of Integer)
			Get
				Return Me._Pieces
			End Get
			Set
				If (Me._Pieces.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._Pieces = value
					Me.SendPropertyChanged("Pieces")
				End If
			End Set
		End Property

		<Column(Storage:="_RateClass", DbType:="Int")>  _
		Public Property RateClass() As System.Nullable(Of Integer)
			Get
				Return Me._RateClass
			End Get
			Set
				If (Me._RateClass.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._RateClass = value
					Me.SendPropertyChanged("RateClass")
				End If
			End Set
		End Property

		<Column(Storage:="_Wgt_Gross", DbType:="Float")>  _
		Public Property Wgt_Gross() As System.Nullable(Of Double)
			Get
				Return Me._Wgt_Gross
			End Get
			Set
				' Double equality here is exact. For example, 0.1 + 0.2 stored first and 0.3
				' assigned afterwards differ in their last bits, so the setter still fires both
				' events. NaN assigned over NaN counts as equal because Double.Equals treats NaN
				' as equal to itself.
				If (Me._Wgt_Gross.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._Wgt_Gross = value
					Me.SendPropertyChanged("Wgt_Gross")
				End If
			End Set
		End Property

		<Column(Storage:="_Wgt_Chargeable", DbType:="Float")>  _
		Public Property Wgt_Chargeable() As System.Nullable(Of Double)
			Get
				Return Me._Wgt_Chargeable
			End Get
			Set
				If (Me._Wgt_Chargeable.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._Wgt_Chargeable = value
					Me.SendPropertyChanged("Wgt_Chargeable")
				End If
			End Set
		End Property

		<Column(Storage:="_Dimensions", DbType:="Float")>  _
		Public Property Dimensions() As System.Nullable(Of Double)
			Get
				Return Me._Dimensions
			End Get
			Set
				If (Me._Dimensions.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._Dimensions = value
					Me.SendPropertyChanged("Dimensions")
				End If
			End Set
		End Property

		<Column(Storage:="_Rate", DbType:="Float")>  _
		Public Property Rate() As System.Nullable(Of Double)
			Get
				Return Me._Rate
			End Get
			Set
				If (Me._Rate.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._Rate = value
					Me.SendPropertyChanged("Rate")
				End If
			End Set
		End Property

		<Column(Storage:="_CostRate", DbType:="Float")>  _
		Public Property CostRate() As System.Nullable(Of Double)
			Get
				Return Me._CostRate
			End Get
			Set
				If (Me._CostRate.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._CostRate = value
					Me.SendPropertyChanged("CostRate")
				End If
			End Set
		End Property

		<Column(Storage:="_BasicCharge", DbType:="Float")>  _
		Public Property BasicCharge() As System.Nullable(Of Double)
			Get
				Return Me._BasicCharge
			End Get
			Set
				If (Me._BasicCharge.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._BasicCharge = value
					Me.SendPropertyChanged("BasicCharge")
				End If
			End Set
		End Property

		<Column(Storage:="_BasicWeight", DbType:="Float")>  _
		Public Property BasicWeight() As System.Nullable(Of Double)
			Get
				Return Me._BasicWeight
			End Get
			Set
				If (Me._BasicWeight.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._BasicWeight = value
					Me.SendPropertyChanged("BasicWeight")
				End If
			End Set
		End Property

		<Column(Storage:="_CommodityNo", DbType:="VarChar(50)")>  _
		Public Property CommodityNo() As String
			Get
				Return Me._CommodityNo
			End Get
			Set
				' The shared String.Equals accepts Nothing on either side and compares ordinally,
				' so case matters. Replacing Nothing with an empty string counts as a change and
				' is later written as a non-NULL value.
				If (String.Equals(Me._CommodityNo, value) = false) Then
					Me.SendPropertyChanging
					Me._CommodityNo = value
					Me.SendPropertyChanged("CommodityNo")
				End If
			End Set
		End Property

		<Column(Storage:="_Description", DbType:="VarChar(255)")>  _
		Public Property Description() As String
			Get
				Return Me._Description
			End Get
			Set
				If (String.Equals(Me._Description, value) = false) Then
					Me.SendPropertyChanging
					Me._Description = value
					Me.SendPropertyChanged("Description")
				End If
			End Set
		End Property

		<Column(Storage:="_Err_Description", DbType:="VarChar(500)")>  _
		Public Property Err_Description() As String
			Get
				Return Me._Err_Description
			End Get
			Set
				If (String.Equals(Me._Err_Description, value) = false) Then
					Me.SendPropertyChanging
					Me._Err_Description = value
					Me.SendPropertyChanged("Err_Description")
				End If
			End Set
		End Property

		''' <summary>
		''' CanBeNull:=false matches the NOT NULL column. This property must hold a non-Nothing
		''' string before an insert, or the database rejects the row.
		''' </summary>
		<Column(Storage:="_Created_By", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
		Public Property Created_By() As String
			Get
				Return Me._Created_By
			End Get
			Set
				If (String.Equals(Me._Created_By, value) = false) Then
					Me.SendPropertyChanging
					Me._Created_By = value
					Me.SendPropertyChanged("Created_By")
				End If
			End Set
		End Property

		<Column(Storage:="_Created_Date", DbType:="DateTime NOT NULL")>  _
		Public Property Created_Date() As Date
			Get
				Return Me._Created_Date
			End Get
			Set
				' Date equality compares ticks only, so two values with the same ticks but a
				' different DateTimeKind count as equal and raise no events.
				If ((Me._Created_Date = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._Created_Date = value
					Me.SendPropertyChanged("Created_Date")
				End If
			End Set
		End Property

		<Column(Storage:="_Mod_By", DbType:="VarChar(50)")>  _
		Public Property Mod_By() As String
			Get
				Return Me._Mod_By
			End Get
			Set
				If (String.Equals(Me._Mod_By, value) = false) Then
					Me.SendPropertyChanging
					Me._Mod_By = value
					Me.SendPropertyChanged("Mod_By")
				End If
			End Set
		End Property

		<Column(Storage:="_Mod_Date", DbType:="DateTime")>  _
		Public Property Mod_Date() As System.Nullable(Of Date)
			Get
				Return Me._Mod_Date
			End Get
			Set
				' Nothing keeps Mod_Date NULL in the database. The setter only records a change
				' when the nullable value actually differs.
				If (Me._Mod_Date.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._Mod_Date = value
					Me.SendPropertyChanged("Mod_Date")
				End If
			End Set
		End Property

		<Column(Storage:="_CustomsValue", DbType:="Money NOT NULL")>  _
		Public Property CustomsValue() As Decimal
			Get
				Return Me._CustomsValue
			End Get
			Set
				' Decimal = compares numeric value and ignores scale. For example, 1.0D assigned
				' over 1.00D is equal, so no event fires and nothing is marked dirty.
				If ((Me._CustomsValue = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._CustomsValue = value
					Me.SendPropertyChanged("CustomsValue")
				End If
			End Set
		End Property

		<Column(Storage:="_Packing", DbType:="VarChar(50)")>  _
		Public Property Packing() As String
			Get
				Return Me._Packing
			End Get
			Set
				If (String.Equals(Me._Packing, value) = false) Then
					Me.SendPropertyChanging
					Me._Packing = value
					Me.SendPropertyChanged("Packing")
				End If
			End Set
		End Property

		''' <summary>
		''' Nothing in this class checks string length against the column's VarChar size, so any
		''' length limit is applied only by the database when changes are submitted.
		''' </summary>
		<Column(Storage:="_ContainerNumber", DbType:="VarChar(4000)")>  _
		Public Property ContainerNumber() As String
			Get
				Return Me._ContainerNumber
			End Get
			Set
				If (String.Equals(Me._ContainerNumber, value) = false) Then
					Me.SendPropertyChanging
					Me._ContainerNumber = value
					Me.SendPropertyChanged("ContainerNumber")
				End If
			End Set
		End Property

		<Column(Storage:="_SealNumber", DbType:="VarChar(4000)")>  _
		Public Property SealNumber() As String
			Get
				Return Me._SealNumber
			End Get
			Set
				If (String.Equals(Me._SealNumber, value) = false) Then
					Me.SendPropertyChanging
					Me._SealNumber = value
					Me.SendPropertyChanged("SealNumber")
				End If
			End Set
		End Property

		''' <summary>
		''' Nullable(Of Decimal).Equals compares numeric value, so for the Decimal(19,4) columns a
		''' value differing only in trailing zeros does not count as a change.
		''' </summary>
		<Column(Storage:="_MinCBM", DbType:="Decimal(19,4)")>  _
		Public Property MinCBM() As System.Nullable(Of Decimal)
			Get
				Return Me._MinCBM
			End Get
			Set
				If (Me._MinCBM.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._MinCBM = value
					Me.SendPropertyChanged("MinCBM")
				End If
			End Set
		End Property

		<Column(Storage:="_VolumeWeight", DbType:="Decimal(19,4)")>  _
		Public Property VolumeWeight() As System.Nullable(Of Decimal)
			Get
				Return Me._VolumeWeight
			End Get
			Set
				If (Me._VolumeWeight.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._VolumeWeight = value
					Me.SendPropertyChanged("VolumeWeight")
				End If
			End Set
		End Property

		<Column(Storage:="_VolumeCBM", DbType:="Decimal(19,4)")>  _
		Public Property VolumeCBM() As System.Nullable(Of Decimal)
			Get
				Return Me._VolumeCBM
			End Get
			Set
				If (Me._VolumeCBM.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._VolumeCBM = value
					Me.SendPropertyChanged("VolumeCBM")
				End If
			End Set
		End Property

		<Column(Storage:="_ChargeCBM", DbType:="Decimal(19,4)")>  _
		Public Property ChargeCBM() As System.Nullable(Of Decimal)
			Get
				Return Me._ChargeCBM
			End Get
			Set
				If (Me._ChargeCBM.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._ChargeCBM = value
					Me.SendPropertyChanged("ChargeCBM")
				End If
			End Set
		End Property

		''' <summary>
		''' RateUnit maps to a seven-character column. As with the other strings, the setter
		''' compares ordinally and does not trim or pad the value.
		''' </summary>
		<Column(Storage:="_RateUnit", DbType:="VarChar(7)")>  _
		Public Property RateUnit() As String
			Get
				Return Me._RateUnit
			End Get
			Set
				If (String.Equals(Me._RateUnit, value) = false) Then
					Me.SendPropertyChanging
					Me._RateUnit = value
					Me.SendPropertyChanged("RateUnit")
				End If
			End Set
		End Property

		<Column(Storage:="_NoOfUnits", DbType:="Int")>  _
		Public Property NoOfUnits() As System.Nullable(Of Integer)
			Get
				Return Me._NoOfUnits
			End Get
			Set
				If (Me._NoOfUnits.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._NoOfUnits = value
					Me.SendPropertyChanged("NoOfUnits")
				End If
			End Set
		End Property

		<Column(Storage:="_Packing2", DbType:="VarChar(50)")>  _
		Public Property Packing2() As String
			Get
				Return Me._Packing2
			End Get
			Set
				If (String.Equals(Me._Packing2, value) = false) Then
					Me.SendPropertyChanging
					Me._Packing2 = value
					Me.SendPropertyChanged("Packing2")
				End If
			End Set
		End Property

		<Column(Storage:="_Pieces2", DbType:="Int")>  _
		Public Property Pieces2() As System.Nullable(Of Integer)
			Get
				Return Me._Pieces2
			End Get
			Set
				If (Me._Pieces2.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._Pieces2 = value
					Me.SendPropertyChanged("Pieces2")
				End If
			End Set
		End Property

		<Column(Storage:="_CountryOfOrigin", DbType:="VarChar(30)")>  _
		Public Property CountryOfOrigin() As String
			Get
				Return Me._CountryOfOrigin
			End Get
			Set
				If (String.Equals(Me._CountryOfOrigin, value) = false) Then
					Me.SendPropertyChanging
					Me._CountryOfOrigin = value
					Me.SendPropertyChanged("CountryOfOrigin")
				End If
			End Set
		End Property

		<Column(Storage:="_Reference", DbType:="VarChar(50)")>  _
		Public Property Reference() As String
			Get
				Return Me._Reference
			End Get
			Set
				If (String.Equals(Me._Reference, value) = false) Then
					Me.SendPropertyChanging
					Me._Reference = value
					Me.SendPropertyChanged("Reference")
				End If
			End Set
		End Property

		''' <summary>
		''' NVarChar columns store Unicode text, while the VarChar columns above store non-Unicode
		''' text. The property type is String for both, and this class performs no conversion.
		''' </summary>
		<Column(Storage:="_GoodsDescription", DbType:="NVarChar(1000)")>  _
		Public Property GoodsDescription() As String
			Get
				Return Me._GoodsDescription
			End Get
			Set
				If (String.Equals(Me._GoodsDescription, value) = false) Then
					Me.SendPropertyChanging
					Me._GoodsDescription = value
					Me.SendPropertyChanged("GoodsDescription")
				End If
			End Set
		End Property

		<Column(Storage:="_MarksAndNumbers", DbType:="NVarChar(1000)")>  _
		Public Property MarksAndNumbers() As String
			Get
				Return Me._MarksAndNumbers
			End Get
			Set
				If (String.Equals(Me._MarksAndNumbers, value) = false) Then
					Me.SendPropertyChanging
					Me._MarksAndNumbers = value
					Me.SendPropertyChanged("MarksAndNumbers")
				End If
			End Set
		End Property

		<Column(Storage:="_Reference1", DbType:="NVarChar(255)")>  _
		Public Property Reference1() As String
			Get
				Return Me._Reference1
			End Get
			Set
				If (String.Equals(Me._Reference1, value) = false) Then
					Me.SendPropertyChanging
					Me._Reference1 = value
					Me.SendPropertyChanged("Reference1")
				End If
			End Set
		End Property

		<Column(Storage:="_Reference2", DbType:="NVarChar(255)")>  _
		Public Property Reference2() As String
			Get
				Return Me._Reference2
			End Get
			Set
				If (String.Equals(Me._Reference2, value) = false) Then
					Me.SendPropertyChanging
					Me._Reference2 = value
					Me.SendPropertyChanged("Reference2")
				End If
			End Set
		End Property

		<Column(Storage:="_Reference3", DbType:="NVarChar(255)")>  _
		Public Property Reference3() As String
			Get
				Return Me._Reference3
			End Get
			Set
				If (String.Equals(Me._Reference3, value) = false) Then
					Me.SendPropertyChanging
					Me._Reference3 = value
					Me.SendPropertyChanged("Reference3")
				End If
			End Set
		End Property

		<Column(Storage:="_Reference4", DbType:="NVarChar(255)")>  _
		Public Property Reference4() As String
			Get
				Return Me._Reference4
			End Get
			Set
				If (String.Equals(Me._Reference4, value) = false) Then
					Me.SendPropertyChanging
					Me._Reference4 = value
					Me.SendPropertyChanged("Reference4")
				End If
			End Set
		End Property

		<Column(Storage:="_Reference5", DbType:="NVarChar(255)")>  _
		Public Property Reference5() As String
			Get
				Return Me._Reference5
			End Get
			Set
				If (String.Equals(Me._Reference5, value) = false) Then
					Me.SendPropertyChanging
					Me._Reference5 = value
					Me.SendPropertyChanged("Reference5")
				End If
			End Set
		End Property

		''' <summary>
		''' Trackers and bindings subscribe here. Handlers receive the shared arguments described
		''' for emptyChangingEventArgs.
		''' </summary>
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

		''' <summary>
		''' Handlers receive the exact property name passed by each setter, which must match the
		''' public property name for name-based bindings to react.
		''' </summary>
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

		''' <summary>
		''' PropertyChangingEvent is the hidden delegate field behind the event. It is Nothing when
		''' no handler is attached, and in that case nothing is raised. The method is Overridable so
		''' a derived type can add work to every pre-change notification.
		''' </summary>
		Protected Overridable Sub SendPropertyChanging()
			If (Not (Me.PropertyChangingEvent) Is Nothing) Then
				RaiseEvent PropertyChanging(Me, PackWaybillItemRecord.emptyChangingEventArgs)
			End If
		End Sub

		''' <summary>
		''' Unlike the changing notification, this method allocates new arguments on each call so
		''' they can carry the property name. A derived type may override it to react after any
		''' setter has stored its value.
		''' </summary>
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
			If (Not (Me.PropertyChangedEvent) Is Nothing) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
	End Class
End Namespace
