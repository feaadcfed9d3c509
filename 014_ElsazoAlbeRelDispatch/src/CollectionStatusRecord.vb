''' <summary>
''' One collection status as the service lists it; ID is the value a CollectionRecord keeps in
''' CollectionStatus (see Enums.CollectionStatusEnum).
''' </summary>
Public Class CollectionStatusRecord
    Public Property ID As Byte
    Public Property StatusDescription As String
End Class
