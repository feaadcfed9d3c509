''' <summary>
''' Pairs an ID with a source name, and CustomerDetails holds one.
''' </summary>
Public Class CustomerSource
    Public Property ID As Integer
    Public Property Source As String
End Class
