''' <summary>
''' Record holding an integer id and a body text string.
''' </summary>
Public Class SysTermandCondition
    Property Id As Integer
    Property Body As String
End Class
