''' <summary>
''' Item type returned by IProductService.GetProductTypes; its members match ProductType one for
''' one, so mapping between the two is field by field.
''' </summary>
Public Class ProductTypeRecord

    Public Property ID As Integer
    Public Property ProductGroup As String
    Public Property ProductType1 As String
    Public Property Dutiable As Boolean
    Public Property Description As String
    Public Property CustomerDescription As String
    Public Property CustomerView As Boolean
    Public Property TS As DateTime
    Public Property DisplayOrder As Int16
    Public Property ARDescription As String

End Class
