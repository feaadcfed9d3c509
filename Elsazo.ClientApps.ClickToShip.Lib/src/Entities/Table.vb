' Describes a table schema as a name plus its list of Column objects, and displays by name through
' ToString.
Namespace Entities
Public Class Table

	#Region " Public Properties "

	Private _Name As String = String.Empty
	Public ReadOnly Property Name() As String
		Get
			Return _Name
		End Get
	End Property

	Private _Columns As List(Of Column) = Nothing
	Public ReadOnly Property Columns() As List(Of Column)
		Get
			Return _Columns
		End Get
	End Property

	#End Region

	#Region " Public Constructors "

	''' <summary>
	''' The caller's list is kept by reference, not copied. Later changes to it show through
	''' Columns, which is read-only only in that it cannot be replaced.
	''' </summary>
	Public Sub New(ByVal Name As String, ByVal Columns As List(Of Column))
		_Name = Name
		_Columns = Columns
	End Sub

	#End Region

	#Region " Public Methods "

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
