''' <summary>
''' Holds an entity's numeric ID, name, email and telephone.
''' </summary>
Public Class Entity
    Public Property EntityID As Integer
    Public Property EntityName As String
    Public Property Email As String
    Public Property Telephone As String

End Class
