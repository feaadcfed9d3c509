''' <summary>
''' Plain record; Dutiable starts False and Ts takes local time at construction.
''' </summary>
Public Class ProductType

    Public Property Id As Integer
    Public Property ProductGroup As String
    Public Property Type As String
    Public Property Dutiable As Boolean = False
    Public Property Description As String
    Public Property Ts As DateTime = DateTime.Now
End Class
