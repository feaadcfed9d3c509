Imports System.Collections.Generic
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Text
Module StringExtensions

    ''' <summary>
    ''' Use this function to convert List(Of String) to a delimtede string. Useful when displaying column names in Exceptions or other transnational messages.
    ''' </summary>
    ''' <param name="List"></param>
    ''' <param name="Delimiter"></param>
    ''' <param name="InsertSpaces"></param>
    ''' <param name="Qualifier"></param>
    ''' <returns></returns>
    <Extension()> _
    Public Function ToDelimitedString(List As List(Of String), Optional Delimiter As String = ",", Optional InsertSpaces As Boolean = False, Optional Qualifier As String = "") As String
        Dim sb As New Text.StringBuilder

        Dim Index As Integer = 0
        For Each Item As String In List
            If String.IsNullOrEmpty(Qualifier) Then
                sb.Append(Item)
            Else
                ' The qualifier wraps each item unescaped. For example, {"a","b"} with Qualifier
                ' "'" and InsertSpaces gives 'a', 'b'.
                sb.Append(String.Format("{1}{0}{1}", Item, Qualifier))
            End If
            ' The delimiter goes only between items, never after the last one. An empty list
            ' returns an empty string.
            If Index < List.Count - 1 Then
                sb.Append(Delimiter)
                If InsertSpaces Then
                    sb.Append(" ")
                End If
            End If
            Index += 1
        Next
        Return sb.ToString
    End Function

    <Extension()>
    Public Sub TrimStringProperties(Of T)(TSelf As T)
        ' Only String-typed properties are touched. A Nothing value stays Nothing, and an
        ' all-space value becomes an empty string.
        Dim Properties As List(Of PropertyInfo) = TSelf.GetType.GetProperties.Where(Function(o) o.PropertyType Is GetType(String)).ToList
        For Each Prop As PropertyInfo In Properties
            Dim Value As Object = Prop.GetValue(TSelf, Nothing)
            If Value IsNot Nothing Then
                Prop.SetValue(TSelf, Value.ToString.Trim, Nothing)
            End If
        Next
    End Sub
End Module
