''' <summary>
''' Builds cache clients by loading the Redis implementation from its assembly by name at run time.
''' The Create overloads fill in CacheType from appSettings or default options and all funnel into
''' the three-argument Create, which instantiates a factory type and asks it for an ICacheClient.
''' GetCacheClient2 instead constructs the ICacheClient2 type directly.
''' </summary>
Public Class CacheClientHelper

    Public Shared Function Create(ByVal CacheName As String) As ICacheClient
        Dim CacheType = System.Configuration.ConfigurationManager.AppSettings("CacheType")
        Return CacheClientHelper.Create(CacheName, Nothing, CacheType)
    End Function

    Public Shared Function Create(ByVal CacheName As String, ByVal Options As CacheClientOptions) As ICacheClient
        Dim CacheType = System.Configuration.ConfigurationManager.AppSettings("CacheType")
        Return CacheClientHelper.Create(CacheName, Options, CacheType)
    End Function

    Public Shared Function Create(ByVal CacheName As String, ByVal CacheType As String) As ICacheClient
        Return CacheClientHelper.Create(CacheName, Nothing, CacheType)
    End Function


    Public Shared Function Create(ByVal CacheName As String, ByVal Options As CacheClientOptions, ByVal CacheType As String) As ICacheClient
        ' Only Nothing is rejected here; an empty or whitespace name reaches the factory, unlike
        ' in GetCacheClient2.
        If CacheName Is Nothing Then
            Throw New ArgumentNullException("CacheName")
        End If

        If Options Is Nothing Then
            Options = New CacheClientOptions With {.ThrowOnConnectError = True, .LogErrors = True}
        End If

        ' GetType is called with throwOnError and ignoreCase set, so a missing assembly or type
        ' throws instead of returning Nothing; the type needs a parameterless constructor and must
        ' implement ICacheClientFactory or the cast fails.
        Return DirectCast(Activator.CreateInstance(Type.GetType("Elsazo.CacheClient.Redis.RedisCacheClientFactory, Elsazo.CacheClient.Redis", True, True)), ICacheClientFactory).Create(CacheName, Options)

    End Function

    Public Shared Function GetCacheClient2(ByVal CacheName As String, ByVal Options As CacheClientOptions) As ICacheClient2
        If String.IsNullOrWhiteSpace(CacheName) Then
            Throw New ArgumentNullException("CacheName")
        End If

        If Options Is Nothing Then
            ' These defaults also set ThrowOnOperationError, which the Create defaults leave
            ' False.
            Options = New CacheClientOptions With {.ThrowOnConnectError = True, .ThrowOnOperationError = True, .LogErrors = True}
        End If

        ' The name and options go to the constructor, so the loaded type needs a public
        ' constructor taking a String and a CacheClientOptions.
        Return DirectCast(Activator.CreateInstance(Type.GetType("Elsazo.CacheClient.Redis.RedisCacheClient2, Elsazo.CacheClient.Redis", True, True), {CacheName, Options}), ICacheClient2)
    End Function

End Class
