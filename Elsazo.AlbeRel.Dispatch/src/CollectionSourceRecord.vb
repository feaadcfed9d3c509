''' <summary>
''' represents sources to be shared across layers
''' </summary>
Public Class CollectionSourceRecord
    ''' <summary>
    ''' An Int16, so identifiers are limited to -32768 through 32767; SourceDescription stays
    ''' Nothing until it is set.
    ''' </summary>
    Public Property ID() As Int16
        Get
            Return m_ID
        End Get
        Set(value As Int16)
            m_ID = value
        End Set
    End Property
    Private m_ID As Int16
    Public Property SourceDescription() As String
        Get
            Return m_SourceDescription
        End Get
        Set(value As String)
            m_SourceDescription = value
        End Set
    End Property
    Private m_SourceDescription As String
End Class
