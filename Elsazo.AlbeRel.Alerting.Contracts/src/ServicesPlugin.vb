''' <summary>
''' Pairs a Service string with a Plugin string under an Id, as data only.
''' </summary>
Public Class ServicesPlugin

    Public Property Id As Integer
    Public Property [Service] As String
    Public Property Plugin As String
End Class
