''' <summary>
''' A product type within a ProductGroup, with its dutiable flag, descriptions, customer visibility,
''' DisplayOrder and TS; its fields match ProductTypeRecord.
''' </summary>
Public Class ProductType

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
