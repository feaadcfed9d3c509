''' <summary>
''' Describes a dispatcher by ID and name within an entity, branch and category.
''' </summary>
Public Class DispatchersDTO
    Public Property ID As Integer
    Public Property Name As String
    Public Property Entity As String
    Public Property Branch As String
    Public Property Category As String
End Class
