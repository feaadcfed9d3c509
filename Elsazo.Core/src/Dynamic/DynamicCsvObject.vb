' Declares the file layout choices and a dynamic wrapper over one row of split values. A shared
' name-to-index map lets late-bound code read and write columns by name.
Imports System.Dynamic
Imports System.Collections.Generic

Namespace Dynamic
Public Enum FileTypeEnum
	FixedWidth = 1
	Delimited = 2
End Enum
Public Class DynamicCsvObject
	Inherits DynamicObject

	Private _RowValues() As String
	Private _Fields As Dictionary(Of String, Integer)
	''' <summary>
	''' The fields have to be unique (case sensitive)
	''' </summary>
	Friend Sub New(ByVal RowValues() As String, ByVal Fields As Dictionary(Of String, Integer))
		_RowValues = RowValues
		_Fields = Fields
	End Sub

	Public Overrides Function TryGetMember(ByVal Binder As System.Dynamic.GetMemberBinder, ByRef Result As Object) As Boolean
		' The member name is upper-cased before lookup, so only upper-case map keys can match. A
		' field whose index lies past the end of a short row reads as Nothing instead of failing.
		If _Fields.ContainsKey(Binder.Name.ToUpperInvariant) Then
			Dim Index As Integer = _Fields(Binder.Name.ToUpperInvariant)
			If Index < _RowValues.Length Then Result = _RowValues(Index) Else Result = Nothing
			Return True
		End If

		Return False
	End Function
	Public Overrides Function TrySetMember(ByVal Binder As System.Dynamic.SetMemberBinder, ByVal Value As Object) As Boolean
		If _Fields.ContainsKey(Binder.Name.ToUpperInvariant) Then
			' Writes land in the array given to the constructor, so the caller's array changes
			' too.
			_RowValues(_Fields(Binder.Name.ToUpperInvariant)) = Value.ToString
			Return True
		End If
		Return False
	End Function

End Class
End Namespace
