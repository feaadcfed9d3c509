Imports System.Text

Namespace PhoneticMatch
''' <summary>
''' The Metaphone key of a word: words that sound alike in English get the same token, so "Smith"
''' and "Smyth" both give "SM0". Only the letters A-Z count; the token is upper case.
''' </summary>
Public Class Metaphone
    Implements IPhoneticMatch

    Private Const Vowels As String = "AEIOU"

    Public Function CreateToken(ByVal word As String) As String Implements IPhoneticMatch.CreateToken
        If String.IsNullOrEmpty(word) Then Return String.Empty

        Dim sb As New StringBuilder
        For Each c As Char In word.ToUpperInvariant
            If c >= "A"c AndAlso c <= "Z"c Then sb.Append(c)
        Next
        Dim w As String = sb.ToString
        If w.Length = 0 Then Return String.Empty

        ' Silent or changed first letters
        Select Case True
            Case w.StartsWith("AE"), w.StartsWith("GN"), w.StartsWith("KN"), w.StartsWith("PN"), w.StartsWith("WR")
                w = w.Substring(1)
            Case w.StartsWith("X")
                w = "S" & w.Substring(1)
            Case w.StartsWith("WH")
                w = "W" & w.Substring(2)
        End Select

        Dim token As New StringBuilder
        Dim last As Integer = w.Length - 1
        For i As Integer = 0 To last
            Dim c As Char = w.Chars(i)
            ' A doubled letter sounds once, except C
            If i > 0 AndAlso c = w.Chars(i - 1) AndAlso c <> "C"c Then Continue For

            Dim prev As Char = If(i > 0, w.Chars(i - 1), Nothing)
            Dim nxt As Char = If(i < last, w.Chars(i + 1), Nothing)
            Dim nxt2 As Char = If(i + 1 < last, w.Chars(i + 2), Nothing)

            Select Case c
                Case "A"c, "E"c, "I"c, "O"c, "U"c
                    If i = 0 Then token.Append(c)
                Case "B"c
                    ' MB at the end of a word is silent
                    If Not (i = last AndAlso prev = "M"c) Then token.Append("B"c)
                Case "C"c
                    If nxt = "I"c AndAlso nxt2 = "A"c Then
                        token.Append("X"c)
                    ElseIf nxt = "H"c Then
                        token.Append(If(prev = "S"c, "K"c, "X"c))
                    ElseIf nxt = "I"c OrElse nxt = "E"c OrElse nxt = "Y"c Then
                        If prev <> "S"c Then token.Append("S"c)
                    Else
                        token.Append("K"c)
                    End If
                Case "D"c
                    If nxt = "G"c AndAlso (nxt2 = "E"c OrElse nxt2 = "I"c OrElse nxt2 = "Y"c) Then
                        token.Append("J"c)
                    Else
                        token.Append("T"c)
                    End If
                Case "G"c
                    If nxt = "H"c AndAlso Not (i + 1 = last OrElse IsVowel(nxt2)) Then
                        ' GH before a consonant is silent
                    ElseIf nxt = "N"c AndAlso (i + 1 = last OrElse (w.Substring(i + 1) = "NED")) Then
                        ' GN and GNED at the end are silent
                    ElseIf (nxt = "I"c OrElse nxt = "E"c OrElse nxt = "Y"c) AndAlso prev <> "G"c Then
                        token.Append("J"c)
                    Else
                        token.Append("K"c)
                    End If
                Case "H"c
                    If "CSPTG".IndexOf(prev) >= 0 AndAlso i > 0 Then
                        ' part of CH, SH, PH, TH, GH
                    ElseIf IsVowel(prev) AndAlso Not IsVowel(nxt) Then
                        ' silent after a vowel with no vowel after it
                    Else
                        token.Append("H"c)
                    End If
                Case "K"c
                    If prev <> "C"c Then token.Append("K"c)
                Case "P"c
                    token.Append(If(nxt = "H"c, "F"c, "P"c))
                Case "Q"c
                    token.Append("K"c)
                Case "S"c
                    If nxt = "H"c OrElse (nxt = "I"c AndAlso (nxt2 = "O"c OrElse nxt2 = "A"c)) Then
                        token.Append("X"c)
                    Else
                        token.Append("S"c)
                    End If
                Case "T"c
                    If nxt = "I"c AndAlso (nxt2 = "O"c OrElse nxt2 = "A"c) Then
                        token.Append("X"c)
                    ElseIf nxt = "H"c Then
                        token.Append("0"c)
                    ElseIf Not (nxt = "C"c AndAlso nxt2 = "H"c) Then
                        token.Append("T"c)
                    End If
                Case "V"c
                    token.Append("F"c)
                Case "W"c, "Y"c
                    If IsVowel(nxt) Then token.Append(c)
                Case "X"c
                    token.Append("KS")
                Case "Z"c
                    token.Append("S"c)
                Case Else
                    ' F, J, L, M, N, R sound as written
                    token.Append(c)
            End Select
        Next
        Return token.ToString
    End Function

    Private Shared Function IsVowel(ByVal c As Char) As Boolean
        Return c <> Nothing AndAlso Vowels.IndexOf(c) >= 0
    End Function
End Class
End Namespace
