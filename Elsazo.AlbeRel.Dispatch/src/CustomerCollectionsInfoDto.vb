''' <summary>
''' Plain data holder pairing a product-group string with an integer collection count.
''' </summary>
Public Class CustomerCollectionsInfoDto
    Public Property ProdGroup As String
    Public Property NumberOfCollections As Integer
End Class
