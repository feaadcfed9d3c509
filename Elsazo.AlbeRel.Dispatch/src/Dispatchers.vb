''' <summary>
''' Defines two mutable records. One describes a dispatcher by ID, name, entity and an optional
''' branch and category; the other links a dispatcher to a route by their integer IDs, together with
''' a creator name and a DateTime. DispatcherRouteRecord.DispatcherID is an Integer like
''' DispatcherRecord.ID, so the two can be matched by value, but nothing here checks that the
''' dispatcher exists. Each property wraps a private field without validation.
''' </summary>
Public Class DispatcherRecord
    Public Property ID() As Integer
        Get
            Return m_ID
        End Get
        Set(value As Integer)
            m_ID = value
        End Set
    End Property
    Private m_ID As Integer
    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(value As String)
            m_Name = value
        End Set
    End Property
    Private m_Name As String
    Public Property Entity() As Integer
        Get
            Return m_Entity
        End Get
        Set(value As Integer)
            m_Entity = value
        End Set
    End Property
    Private m_Entity As Integer
    ''' <summary>
    ''' Branch and Category are nullable, so Nothing means no value and is distinct from 0. Read
    ''' them with HasValue or GetValueOrDefault, because .Value throws InvalidOperationException
    ''' when the value is empty.
    ''' </summary>
    Public Property Branch() As Integer?
        Get
            Return m_Branch
        End Get
        Set(value As Integer?)
            m_Branch = value
        End Set
    End Property
    Private m_Branch As Integer?
    Public Property Category() As Integer?
        Get
            Return m_Category
        End Get
        Set(value As Integer?)
            m_Category = value
        End Set
    End Property
    Private m_Category As Integer?
End Class
Public Class DispatcherRouteRecord
    Public Property DispatcherID() As Integer
        Get
            Return m_DispatcherID
        End Get
        Set(value As Integer)
            m_DispatcherID = value
        End Set
    End Property
    Private m_DispatcherID As Integer
    Public Property RouteID() As Integer
        Get
            Return m_RouteID
        End Get
        Set(value As Integer)
            m_RouteID = value
        End Set
    End Property
    Private m_RouteID As Integer
    Public Property CreatedBy() As String
        Get
            Return m_CreatedBy
        End Get
        Set(value As String)
            m_CreatedBy = value
        End Set
    End Property
    Private m_CreatedBy As String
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
