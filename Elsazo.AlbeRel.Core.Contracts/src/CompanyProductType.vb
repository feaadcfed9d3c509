''' <summary>
''' Plain property bag holding a product type ID, a dutiable flag and an entity string.
''' </summary>
Public Class CompanyProductType

    Public Property ProductTypeID As Integer
    Public Property Dutiable As Boolean
    Public Property Entity As String

End Class
