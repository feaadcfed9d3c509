''' <summary>
''' Carries the data of one collection session entry (identifiers, a status, coordinates, a source,
''' a user, an attempt count, three dates and an error text) as a mutable object with no behaviour
''' of its own. Each property reads and writes its own private backing field with no checks, so
''' callers fill it field by field, and any rule on the values is left to whoever reads or writes
''' it. Unset value-type members read as their defaults (0, Guid.Empty, DateTime.MinValue), while
''' the strings and the two coordinates read as Nothing.
''' </summary>
Public Class CollectionCollectedFailedSession
    Public Property Id() As Integer
        Get
            Return m_Id
        End Get
        Set(value As Integer)
            m_Id = value
        End Set
    End Property
    Private m_Id As Integer
    Public Property CollectionGuid() As Guid
        Get
            Return m_CollectionGuid
        End Get
        Set(value As Guid)
            m_CollectionGuid = value
        End Set
    End Property
    Private m_CollectionGuid As Guid
    Public Property HAWBDetails() As String
        Get
            Return m_HAWBDetails
        End Get
        Set(value As String)
            m_HAWBDetails = value
        End Set
    End Property
    Private m_HAWBDetails As String
    ''' <summary>
    ''' Stored as a Byte, so only 0 to 255 fit; a wider status value must be narrowed by the caller,
    ''' and CByte throws OverflowException for anything outside that range.
    ''' </summary>
    Public Property CollectionStatus() As Byte
        Get
            Return m_CollectionStatus
        End Get
        Set(value As Byte)
            m_CollectionStatus = value
        End Set
    End Property
    Private m_CollectionStatus As Byte
    ''' <summary>
    ''' Nullable so that a missing position stays Nothing rather than 0, which would be a real
    ''' coordinate; ActualLongitude follows the same rule, and the two are set independently, so one
    ''' can be present without the other.
    ''' </summary>
    Public Property ActualLatitude() As Decimal?
        Get
            Return m_ActualLatitude
        End Get
        Set(value As Decimal?)
            m_ActualLatitude = value
        End Set
    End Property
    Private m_ActualLatitude As Decimal?
    Public Property ActualLongitude() As Decimal?
        Get
            Return m_ActualLongitude
        End Get
        Set(value As Decimal?)
            m_ActualLongitude = value
        End Set
    End Property
    Private m_ActualLongitude As Decimal?
    Public Property Processed() As Integer
        Get
            Return m_Processed
        End Get
        Set(value As Integer)
            m_Processed = value
        End Set
    End Property
    Private m_Processed As Integer
    Public Property Source() As Integer
        Get
            Return m_Source
        End Get
        Set(value As Integer)
            m_Source = value
        End Set
    End Property
    Private m_Source As Integer
    Public Property UserId() As String
        Get
            Return m_UserId
        End Get
        Set(value As String)
            m_UserId = value
        End Set
    End Property
    Private m_UserId As String
    ''' <summary>
    ''' Also a Byte: counting past 255 overflows when the caller converts the count with CByte.
    ''' </summary>
    Public Property Attempts() As Byte
        Get
            Return m_Attempts
        End Get
        Set(value As Byte)
            m_Attempts = value
        End Set
    End Property
    Private m_Attempts As Byte
    Public Property ActionDate() As DateTime
        Get
            Return m_ActionDate
        End Get
        Set(value As DateTime)
            m_ActionDate = value
        End Set
    End Property
    Private m_ActionDate As DateTime
    Public Property CreatedDate() As DateTime
        Get
            Return m_CreatedDate
        End Get
        Set(value As DateTime)
            m_CreatedDate = value
        End Set
    End Property
    Private m_CreatedDate As DateTime
    Public Property ModifiedDate() As DateTime
        Get
            Return m_ModifiedDate
        End Get
        Set(value As DateTime)
            m_ModifiedDate = value
        End Set
    End Property
    Private m_ModifiedDate As DateTime
    Public Property ErrorDescription() As String
        Get
            Return m_ErrorDescription
        End Get
        Set(value As String)
            m_ErrorDescription = value
        End Set
    End Property
    Private m_ErrorDescription As String
End Class
