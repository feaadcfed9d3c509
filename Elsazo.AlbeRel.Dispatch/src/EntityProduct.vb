''' <summary>
''' Pairs an integer EntityID with strings for product group, product type and services.
''' </summary>
Public Class EntityProduct
    Public Property ID As Integer
    Public Property EntityID As Integer
    Public Property ProductGroup As String
    Public Property ProductType As String
    Public Property Services As String
End Class
