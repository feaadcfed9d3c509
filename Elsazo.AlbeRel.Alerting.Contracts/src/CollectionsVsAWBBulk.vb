    ''' <summary>
    ''' Represents a CollectionsVsAWBBulk object.
    ''' </summary>
Public Class CollectionsVsAWBBulk

    ''' <summary>
    ''' Each instance pairs one collection with one air waybill.
    ''' </summary>
    Public Property CollectionGUID As Guid
    Public Property AWBGUID As Guid
    Public Property TS As DateTime
End Class
