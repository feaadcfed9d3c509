''' <summary>
''' Property bag for one product service row: group, service code and names, the
''' CannotbeCombinedWSrv and CannotbeCombinedWProd strings, customer description and visibility, and
''' TS.
''' </summary>
Public Class ProductServiceRecord

    Public Property ID As Integer
    Public Property ProductGroup As String
    Public Property Service As String
    Public Property ServiceName As String
    Public Property CannotbeCombinedWSrv As String
    Public Property CannotbeCombinedWProd As String
    Public Property Description As String
    Public Property CustomerDescription As String
    Public Property CustomerView As Boolean
    Public Property TS As DateTime
    Public Property ARServiceName As String

End Class
