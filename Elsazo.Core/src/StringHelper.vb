' Provides string utilities: regex checks for e-mail addresses and passwords, writing text to a
' file in a chosen encoding, and hex formatting of bytes. Each method is Shared and independent of
' the others.
Imports System.Text.RegularExpressions

<Obsolete("This helper is no longer supported. Use extension methods.")>
Public Class StringHelper

    Public Shared Function IsValidEmailAddress(EmailString As String) As Boolean
        Dim RegExpression As New Regex("([a-zA-Z0-9_\-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([a-zA-Z0-9\-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})")
        ' The pattern has no anchors, so a match anywhere in the string counts.
        Return RegExpression.IsMatch(EmailString)
    End Function

    Public Shared Function IsValidPassword(UserID As String, Password As String) As Boolean
        Dim RegExp As Regex
        Dim Pwd As String
        Dim PasswordOK As Boolean = False
        Dim Result As Boolean
        Dim UCasedUserId As String

        ' Passes when some position is followed by at least eight characters holding one of four
        ' mixes of lowercase, uppercase, digits and the symbols @#$%^&+=.
        RegExp = New Regex("^.*((?=.{8,120})(?=.*[a-z])(?=.*[A-Z])(?=.*[@#$%^&+=]))|((?=.{8,120})(?=.*\d)(?=.*[A-Z])(?=.*[@#$%^&+=]))|((?=.{8,120})(?=.*\d)(?=.*[a-z])(?=.*[@#$%^&+=]))|((?=.{8,120})(?=.*\d)(?=.*[a-z])(?=.*[A-Z])).*$")

        UCasedUserId = UCase(UserID)

        Result = RegExp.IsMatch(Password)
        ' Slides a three-character window over the password and looks for it, case-insensitively,
        ' inside the user ID. For example, password "Abcdef1!" with user ID "xabcx": the first
        ' window "Abc" becomes "ABC", which is found in "XABCX".
        For Counter = 1 To Len(Password)
            Dim Remaining As Integer
            Remaining = Len(Password) - Counter

            Pwd = Mid([Password], Counter, 3)
            If InStr(1, UCasedUserId, UCase([Pwd])) <> 0 Then
                PasswordOK = True
                ' Jumping Counter to the end stops the loop after the first hit.
                Counter = Len(Password)
            End If
            ' When fewer than three characters follow this window, no further full window exists,
            ' so the loop stops.
            If Remaining < 3 Then
                Counter = Len(Password)
            End If
        Next

        ' Returns False if the pattern fails or any window appears in the user ID.
        If (Result = False) Or (PasswordOK = True) Then
            Return False
        Else
            Return True
        End If
    End Function

    Public Shared Sub SaveToFile(Data As String, FileName As String, Optional CharacterSet As String = "UTF8")
        Dim encoding As Text.Encoding
        Select Case CharacterSet.ToUpper
            ' These names use a UTF8Encoding built without a byte-order mark. Other names go to
            ' Encoding.GetEncoding, which throws for an unknown name.
            Case "UTF-8", "UTF8", ""
                encoding = New System.Text.UTF8Encoding()
            Case Else
                encoding = System.Text.Encoding.GetEncoding(CharacterSet)
        End Select
        ' False overwrites any existing file.
        Using MyWriter As New System.IO.StreamWriter(FileName,
            False, encoding)

            ' Write the data to the file.
            MyWriter.Write(Data)
            MyWriter.Flush()
            MyWriter.Close()
        End Using
    End Sub

    Public Shared Function ByteArrayToString(InputArray As Byte()) As String
        Dim StringBuilder As System.Text.StringBuilder = New System.Text.StringBuilder("")
        For x As Integer = 0 To InputArray.Length - 1
            ' "X2" gives two uppercase hex digits per byte. For example, {10, 255} becomes "0AFF".
            StringBuilder.Append([InputArray](x).ToString(("X2")))

        Next x
        Return StringBuilder.ToString()
    End Function
End Class
