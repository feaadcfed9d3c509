''' <summary>
''' Pairs an ID with a status name, and CustomerDetails holds one.
''' </summary>
Public Class CustomerStatus
    Public Property ID As Integer
    Public Property Status As String

End Class
