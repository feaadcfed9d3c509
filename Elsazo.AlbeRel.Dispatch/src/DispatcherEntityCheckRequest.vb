''' <summary>
''' Carries a dispatcher name with an integer Entity, unlike CollectionModel's string Entity.
''' </summary>
Public Class DispatcherEntityCheckRequest
    Public Property DispatcherName As String
    Public Property Entity As Integer
End Class
