''' <summary>
''' Holds one coded single-precision Value per DocumentId, grouped by a byte CategoryId.
''' </summary>
Public Class DocumentExtendedDetails
    Public Property Id As Integer
    Public Property CategoryId As Byte
    Public Property DocumentId As Integer
    Public Property Code As String
    Public Property Value As Single
    Public Property Ts As Date
End Class
