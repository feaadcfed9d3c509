''' <summary>
''' Associates a shipment, given by an integer ShipmentID, and a collection, given by a GUID, with a
''' product type and a product group held as text. Each property wraps a private field through a
''' ByVal setter with no checks. Until assigned, ID and ShipmentID read as 0, CollectionGUID as
''' Guid.Empty, TS as DateTime.MinValue and the two product strings as Nothing. Nothing here
''' enforces uniqueness, so several records can share one CollectionGUID.
''' </summary>
Public Class CollectionsShipmentCollectionTypes
    Public Property ID() As Integer
        Get
            Return m_ID
        End Get
        Set(ByVal value As Integer)
            m_ID = value
        End Set
    End Property
    Private m_ID As Integer
    Public Property ShipmentID() As Integer
        Get
            Return m_ShipmentID
        End Get
        Set(ByVal value As Integer)
            m_ShipmentID = value
        End Set
    End Property
    Private m_ShipmentID As Integer
    Public Property CollectionGUID() As Guid
        Get
            Return m_CollectionGUID
        End Get
        Set(ByVal value As Guid)
            m_CollectionGUID = value
        End Set
    End Property
    Private m_CollectionGUID As Guid
    Public Property ProductType() As String
        Get
            Return m_ProductType
        End Get
        Set(ByVal value As String)
            m_ProductType = value
        End Set
    End Property
    Private m_ProductType As String
    Public Property ProductGroup() As String
        Get
            Return m_ProductGroup
        End Get
        Set(ByVal value As String)
            m_ProductGroup = value
        End Set
    End Property
    Private m_ProductGroup As String
    Public Property TS() As DateTime
        Get
            Return m_TS
        End Get
        Set(ByVal value As DateTime)
            m_TS = value
        End Set
    End Property
    Private m_TS As DateTime
End Class
