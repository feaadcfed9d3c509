''' <summary>
''' Records, for one tax profile ID, whether a given product type is taxable.
''' </summary>
Public Class TaxProfileProductType
    Public Property ID As Integer
    Public Property TaxProfileID As Integer
    Public Property ProductType As String
    Public Property Taxable As Boolean
End Class
