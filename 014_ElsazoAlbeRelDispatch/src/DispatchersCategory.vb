''' <summary>
''' One dispatcher category; ID is the value a DispatcherRecord keeps in Category.
''' </summary>
Public Class DispatchersCategory
    Public Property ID As Integer
    Public Property CategoryDescription As String
End Class
