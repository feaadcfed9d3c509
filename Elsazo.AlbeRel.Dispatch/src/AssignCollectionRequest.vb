''' <summary>
''' Carries the input for assigning one or more collections, identified by their GUIDs, to a courier
''' and route; Source defaults to NotAvaliable when the caller leaves it unset.
''' </summary>
Public Class AssignCollectionRequest
    Public Property CollectionGuids As List(Of Guid)
    Public Property ProductGroup As String
    Public Property RouteCode As String
    Public Property CourierId As Integer
    Public Property HasScanner As String
    Public Property IsAutoRelay As Boolean
    Public Property Comments As String
    Public Property UserID As String
    Public Property Entity As String
    Public Property Source As CollectionSourceEnum = CollectionSourceEnum.NotAvaliable
End Class
