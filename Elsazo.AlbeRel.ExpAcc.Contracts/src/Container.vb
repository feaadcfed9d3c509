''' <summary>
''' Holds a unit id, type text and single-precision weight, without logic.
''' </summary>
Public Class Container
    Public Property UnitId() As String
    Public Property Type() As String
    Public Property Weight() As Single
End Class
