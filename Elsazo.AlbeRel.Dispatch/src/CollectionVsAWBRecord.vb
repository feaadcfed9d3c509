''' <summary>
''' represents the input parameters needed to save awb of a collection
''' </summary>
Public Class CollectionVsAWBRecord
    ''' <summary>
    ''' Both GUIDs read as Guid.Empty when not assigned, and the setters accept Guid.Empty without
    ''' complaint.
    ''' </summary>
    Public Property CollectionGUID() As Guid
        Get
            Return m_CollectionGUID
        End Get
        Set(value As Guid)
            m_CollectionGUID = value
        End Set
    End Property
    Private m_CollectionGUID As Guid
    Public Property AWBGUID() As Guid
        Get
            Return m_AWBGUID
        End Get
        Set(value As Guid)
            m_AWBGUID = value
        End Set
    End Property
    Private m_AWBGUID As Guid
    ''' <summary>
    ''' A DateTime that reads as DateTime.MinValue until assigned.
    ''' </summary>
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
