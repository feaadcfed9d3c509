''' <summary>
''' Code and description pair for an additional charge type, with no ID field.
''' </summary>
Public Class HAWBChargesAddChargesType
    Public Property AddChgCode As String
    Public Property AddChgDescription As String
End Class
