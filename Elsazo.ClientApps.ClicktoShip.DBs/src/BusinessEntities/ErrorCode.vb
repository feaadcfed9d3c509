' Represents an error as a code plus optional message arguments, and turns it to and from a single
' text form "Code##arg1$$arg2". FromText and ToText are meant to round-trip, so for example
' "E12##a$$b" parses to Code "E12" and Arguments {"a","b"}, and ToText rebuilds the same string.
Imports System.Text

Namespace BusinessEntities
Public Class ErrorCode
  Private _Code As String
  Private _Arguments As String()

  ''' <summary>
  ''' Code of the Error from a Valid Language File
  ''' </summary>
  Public Property Code As String
    Get
      Return _Code
    End Get
    Set(value As String)
      _Code = value
    End Set
  End Property

  ''' <summary>
  ''' Arguments to Complete the Error Message.
  ''' </summary>
  Public Property Arguments As String()
    Get
      Return _Arguments
    End Get
    Set(value As String())
      _Arguments = value
    End Set
  End Property

  ''' <summary>
  ''' Initialized a Default Error Code
  ''' </summary>
  Public Sub New(ByVal Code As String, ByVal Arguments As String())
    _Code = Code
    _Arguments = Arguments
  End Sub

  Public Shared Function FromText(ByVal Value As String) As ErrorCode
    Dim Splitter As String() = {"##"}

    ' Empty pieces are dropped, so an empty Value leaves no element and Elems(0) throws; any
    ' segment after a second "##" is ignored.
    Dim Elems = Value.Split(Splitter, StringSplitOptions.RemoveEmptyEntries)
    Dim _Code As String = Elems(0)
    Dim _Arguments As String() = Nothing
    ' "E12##" yields only one element, so Arguments stays Nothing rather than an empty array.
    If Elems.Length > 1 Then
      Splitter = {"$$"}
      _Arguments = Elems(1).Split(Splitter, StringSplitOptions.RemoveEmptyEntries)
    End If
    Return New ErrorCode(_Code, _Arguments)
  End Function

  Public Function ToText() As String
    Dim _Code As New StringBuilder
    _Code.Append(Code)
    _Code.Append("##")
    ' The "##" is always written, so a code without arguments becomes "E12##". Empty argument
    ' strings vanish when parsed back because FromText removes empty entries.
    If Arguments IsNot Nothing AndAlso Arguments.Length > 0 Then
      _Code.Append(String.Join("$$", Arguments))
    End If
    Return _Code.ToString
  End Function
End Class
End Namespace
