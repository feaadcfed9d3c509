''' <summary>
''' represents the input parameters needed to save online payment record
''' </summary>
Public Class CollectionsOnlinePaymentsRecord
    ''' <summary>
    ''' Reads as Guid.Empty when unset; nothing here ties it to an existing collection.
    ''' </summary>
    Public Property CollectionGuid() As Guid
        Get
            Return m_CollectionGuid
        End Get
        Set(value As Guid)
            m_CollectionGuid = value
        End Set
    End Property
    Private m_CollectionGuid As Guid
    ''' <summary>
    ''' AuthorizationCode, PNREF and RRN are kept as strings, so leading zeros or letters in them
    ''' are preserved, and each stays Nothing until it is set.
    ''' </summary>
    Public Property AuthorizationCode() As String
        Get
            Return m_AuthorizationCode
        End Get
        Set(value As String)
            m_AuthorizationCode = value
        End Set
    End Property
    Private m_AuthorizationCode As String
    Public Property PNREF() As String
        Get
            Return m_PNREF
        End Get
        Set(value As String)
            m_PNREF = value
        End Set
    End Property
    Private m_PNREF As String
    Public Property RRN() As String
        Get
            Return m_RRN
        End Get
        Set(value As String)
            m_RRN = value
        End Set
    End Property
    Private m_RRN As String
End Class
