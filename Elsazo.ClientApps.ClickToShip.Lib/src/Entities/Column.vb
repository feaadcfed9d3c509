' Describes one column of a table schema by name, type, size and nullability, as an immutable
' value. The properties are read-only and are set only through the constructor.
Namespace Entities
Public Class Column

	#Region "Public Properties"

	Private _Name As String = String.Empty
	Public ReadOnly Property Name() As String
		Get
			Return _Name
		End Get
	End Property

	''' <summary>
	''' Assigning Nothing to an enum field gives it the enum's zero value; the constructor
	''' overwrites it anyway.
	''' </summary>
	Private _Type As Enums.ColumnTypeEnum = Nothing
	Public ReadOnly Property Type() As Enums.ColumnTypeEnum
		Get
			Return _Type
		End Get
	End Property

	Private _Size As Integer = Nothing
	Public ReadOnly Property Size() As Integer
		Get
			Return _Size
		End Get
	End Property

	Private _IsNullable As Boolean = Nothing
	Public ReadOnly Property IsNullable() As Boolean
		Get
			Return _IsNullable
		End Get
	End Property

	#End Region

	#Region " Public Constructors "

	Public Sub New(ByVal Name As String, ByVal Type As Enums.ColumnTypeEnum, ByVal Size As Integer, ByVal IsNullable As Boolean)
		_Name = Name
		_Type = Type
		_Size = Size
		_IsNullable = IsNullable
	End Sub

	#End Region

	#Region " Public Methods "

	''' <summary>
	''' Returns the column name, so lists and bound controls that call ToString show the name.
	''' </summary>
	Public Overrides Function ToString() As String
		Return _Name
	End Function

	#End Region

	#Region " Private Methods "

	#End Region

	#Region " Class Implementation "

	#End Region

End Class
End Namespace
