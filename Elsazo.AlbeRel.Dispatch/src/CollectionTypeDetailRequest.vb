' Groups the data for a collection-type detail request. One CollectionTypeDetailModel carries the
' account, entity, product group, source and collection GUID. A list of ProductTypeDetailModel
' holds product type and group pairs.
Imports System
Imports System.Collections.Generic

Public Class ProductTypeDetailModel
    Public Property ProductType As String
    Public Property ProductGroup As String
End Class

Public Class CollectionTypeDetailRequest
    Public Property CollectionTypeDetailModel As CollectionTypeDetailModel
    ''' <summary>
    ''' Nothing here creates the list, so it stays Nothing until a caller assigns one.
    ''' </summary>
    Public Property ProductTypeDetailModels As List(Of ProductTypeDetailModel)

End Class

Public Class CollectionTypeDetailModel
    Public Property AccEntity As String
    Public Property Entity As String
    Public Property AccountNumber As String
    Public Property ProductGroup As String
    ''' <summary>
    ''' Plain Integer rather than an enum, so no set of allowed values is enforced.
    ''' </summary>
    Public Property SourceID As Integer
    Public Property CollectionGUID As Guid
End Class
