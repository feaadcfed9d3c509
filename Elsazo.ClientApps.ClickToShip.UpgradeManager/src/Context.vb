''' <summary>
''' Carries one fixed set of connection and location settings, which the public constructor fills
''' once and read-only properties then expose. No member changes a value after construction.
''' WebServerUri is computed on every read from the secure-connection flag, the server name and
''' Constants.WebServiceName, so it always reflects the stored settings.
''' </summary>
Friend Class Context
    ''' <summary>
    ''' Every field default is overwritten by the public constructor, the only constructor that
    ''' outside code can call.
    ''' </summary>
    Private _DataLocation As String = String.Empty

    Public ReadOnly Property DataLocation() As String
        Get
            Return _DataLocation
        End Get
    End Property

    Private _ApplicationPath As String = String.Empty

    Public ReadOnly Property ApplicationPath() As String
        Get
            Return _ApplicationPath
        End Get
    End Property

    Private _WorkingDirectoryPath As String = String.Empty

    Public ReadOnly Property WorkingDirectoryPath() As String
        Get
            Return _WorkingDirectoryPath
        End Get
    End Property

    Private _WebServerSecureConnection As Boolean = False

    Public ReadOnly Property WebServerSecureConnection() As Boolean
        Get
            Return _WebServerSecureConnection
        End Get
    End Property

    Private _WebServerName As String = String.Empty

    Public ReadOnly Property WebServerName() As String
        Get
            Return _WebServerName
        End Get
    End Property

    Private _UseDefaultProxy As Boolean = False

    Public ReadOnly Property UseDefaultProxy() As Boolean
        Get
            Return _UseDefaultProxy
        End Get
    End Property

    Private _ProxyServerName As String = String.Empty

    Public ReadOnly Property ProxyServerName() As String
        Get
            Return _ProxyServerName
        End Get
    End Property

    Public ReadOnly Property WebServerUri() As Uri
        Get
            Return New Uri(String.Format("{0}" & _WebServerName & Constants.WebServiceName, If(_WebServerSecureConnection, Constants.Https, Constants.Http)))
        End Get
    End Property

    ''' <summary>
    ''' Each argument is stored unchecked, so a Nothing passed here comes back unchanged from its
    ''' property.
    ''' </summary>
    Public Sub New(ByVal DataLocation As String, ByVal ApplicationPath As String, ByVal WorkingDirectoryPath As String, ByVal WebServerSecureConnection As Boolean, ByVal WebServerName As String, ByVal UseDefaultProxy As Boolean, ByVal ProxyServerName As String)
        _DataLocation = DataLocation
        _ApplicationPath = ApplicationPath
        _WorkingDirectoryPath = WorkingDirectoryPath
        _WebServerSecureConnection = WebServerSecureConnection
        _WebServerName = WebServerName
        _UseDefaultProxy = UseDefaultProxy
        _ProxyServerName = ProxyServerName
    End Sub

    ''' <summary>
    ''' Keeping this constructor private stops outside code from creating a Context that holds only
    ''' the empty defaults.
    ''' </summary>
    Private Sub New()
        'Needs to be private
    End Sub
End Class
