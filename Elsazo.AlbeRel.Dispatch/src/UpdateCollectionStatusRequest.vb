''' <summary>
''' Defines request shapes for changing collections: one records an online payment for a single
''' collection, and another updates status, schedule or address for several collections at once,
''' with the address details nested in it.
''' </summary>
Public Class UpdateCollectionPaidOnlineRequest

    Public Property CollectionGuid As Guid

    Public Property AuthorizationCode As String

    Public Property PNREF As String

    Public Property RRN As String

    Public Property User As String

End Class

Public Class UpdateCollectionAddressDetails

    ''' <summary>
    ''' Longitude and Latitude are nullable, so coordinates can be left out while the address lines
    ''' are still sent.
    ''' </summary>
    Public Property Longitude As Decimal?

    Public Property Latitude As Decimal?

    Public Property AddressLine As String

    Public Property AddressLine2 As String
End Class

Public Class UpdateCollectionStatusRequest
    Public Property CollectionGuids As List(Of Guid)
    Public Property PickupDate As DateTime
    Public Property PickupReadyTime As String
    Public Property PickupLatestTime As String
    Public Property Reason As String
    Public Property Comments As String
    Public Property UserID As String
    Public Property CreateCase As Boolean
    Public Property Action As CollectionActionEnum
    Public Property Address As UpdateCollectionAddressDetails
    ''' <summary>
    ''' PreferredDate stays Nothing when no date is given, and Source defaults to NotAvaliable when
    ''' unset.
    ''' </summary>
    Public Property PreferredDate As DateTime?
    Public Property Source As CollectionSourceEnum = CollectionSourceEnum.NotAvaliable

    Public Property City As String
    Public Property HawbId As String
    Public Property HawbNumber As String
    Public Property Origin As String
    Public Property Destination As String
    Public Property HAWBProductGroup As String
End Class
