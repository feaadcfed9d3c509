' Packs an error code and its string arguments into one text of the form Code##arg1$$arg2, and
' parses such text back into an ErrorCode.
Imports System.Text

Public Class ErrorCode

	Private _Code As String
	Public Property Code() As String
		Get
			Return _Code
		End Get
		Set(ByVal value As String)
			_Code = value
		End Set
	End Property

	Private _Arguments() As String
	Public Property Arguments() As String()
		Get
			Return _Arguments
		End Get
		Set(ByVal value() As String)
			_Arguments = value
		End Set
	End Property

	Public Sub New(ByVal Code As String, ByVal ParamArray Arguments() As String)
		_Code = Code
		_Arguments = Arguments
	End Sub

	Public Shared Function FromText(ByVal Value As String) As ErrorCode

		Dim argSeparators(0) As String
		Dim dataSeparators(0) As String
		argSeparators(0) = "##"
		dataSeparators(0) = "$$"

		' Empty pieces are dropped. An empty text, or one that is only ##, yields no elements, so
		' elements(0) throws; pieces after a second ## are ignored.
		Dim elements() As String = Value.Split(argSeparators, StringSplitOptions.RemoveEmptyEntries)

		Dim codeText As String = elements(0)

		' Without arguments, Arguments ends up Nothing rather than an empty array. For example,
		' "E1##" parses to code "E1" with no arguments, and "E1##a$$b" parses to arguments
		' {"a","b"}; empty arguments are dropped.
		Dim args() As String = Nothing
		If elements.Length > 1 Then
			args = elements(1).Split(dataSeparators, StringSplitOptions.RemoveEmptyEntries)
		End If

		Return New ErrorCode(codeText, args)
	End Function

	Public Function ToText() As String
		Dim result As New StringBuilder
		result.Append(Code)
		result.Append("##")
		If Not Arguments Is Nothing AndAlso Arguments.Length > 0 Then
			result.Append(String.Join("$$", Arguments))
		End If

		Return result.ToString()
	End Function

End Class
