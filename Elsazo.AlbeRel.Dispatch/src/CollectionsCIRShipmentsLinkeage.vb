''' <summary>
''' Links one collection GUID to two AWB strings and a courier number, as a mutable record whose
''' properties each wrap a private field without checks. CustomerAWB and DummyAWB are independent
''' strings that start as Nothing, so either may be missing. Id and CourierID read as 0,
''' CollectionGUID as Guid.Empty and TS as DateTime.MinValue until they are assigned.
''' </summary>
Public Class CollectionsCIRShipmentsLinkeage
    Public Property Id() As Integer
        Get
            Return m_Id
        End Get
        Set(value As Integer)
            m_Id = value
        End Set
    End Property
    Private m_Id As Integer
    Public Property CollectionGUID() As Guid
        Get
            Return m_CollectionGUID
        End Get
        Set(value As Guid)
            m_CollectionGUID = value
        End Set
    End Property
    Private m_CollectionGUID As Guid
    Public Property CustomerAWB() As String
        Get
            Return m_CustomerAWB
        End Get
        Set(value As String)
            m_CustomerAWB = value
        End Set
    End Property
    Private m_CustomerAWB As String
    Public Property DummyAWB() As String
        Get
            Return m_DummyAWB
        End Get
        Set(value As String)
            m_DummyAWB = value
        End Set
    End Property
    Private m_DummyAWB As String
    Public Property CourierID() As Integer
        Get
            Return m_CourierID
        End Get
        Set(value As Integer)
            m_CourierID = value
        End Set
    End Property
    Private m_CourierID As Integer
    Public Property TS() As DateTime
        Get
            Return m_TS
        End Get
        Set(value As DateTime)
            m_TS = value
        End Set
    End Property
    Private m_TS As DateTime
End Class
