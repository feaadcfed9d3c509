''' <summary>
''' Returns a new DictionaryCacheClient on each call, passing the name and options through
''' unchanged.
''' </summary>
Public Class DictionaryCacheClientFactory
    Implements ICacheClientFactory

    Public Function Create(ByVal CacheName As String, ByVal Options As CacheClientOptions) As ICacheClient Implements ICacheClientFactory.Create
        Return New DictionaryCacheClient(CacheName, Options)
    End Function
End Class
