''' <summary>
''' One collection type as the service lists it; ID is the value a CollectionRecord keeps in
''' CollectionType.
''' </summary>
Public Class CollectionTypeRecord
    Public Property ID As Byte
    Public Property TypeDescription As String
End Class
