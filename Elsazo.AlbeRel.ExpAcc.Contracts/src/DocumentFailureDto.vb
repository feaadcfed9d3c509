''' <summary>
''' Records one failed document as plain properties. Error is bracketed because it is a Visual Basic
''' keyword, and Charges and AWBs are each held as a single string.
''' </summary>
Public Class DocumentFailureDto
    Public Property Id As Integer
    Public Property DocumentID As Integer
    Public Property DocType As String
    Public Property [Error] As String
    Public Property Customer As String
    Public Property Company As String
    Public Property User As String
    Public Property SettledDate As Date
    Public Property Charges As String
    Public Property AWBs As String
    Public Property Status As Byte
End Class
