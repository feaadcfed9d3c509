''' <summary>
''' In-process ICacheClient built by DictionaryCacheClientFactory, with keyed add, save, update, get
''' and delete, TTL overloads, and unsigned counters.
''' </summary>
Public Class DictionaryCacheClient
    Implements ICacheClient

    Private _cachename As String

    Public Sub New(ByVal CacheName As String, ByVal Options As CacheClientOptions)

    End Sub

    ''' <summary>
    ''' Shared, so a single store is seen by every instance; it is declared As Object, so code using
    ''' it must cast it to the nested string-keyed Dictionary type.
    ''' </summary>
    Private Shared ReadOnly _caches As Object = New Dictionary(Of String, Dictionary(Of String, Object))()

    Public Function Add(ByVal Key As String, ByVal [Object] As Object) As CacheOperationResult Implements ICacheClient.Add

    End Function

    Public Function Add(ByVal Key As String, ByVal [Object] As Object, ByVal TTL As TimeSpan) As CacheOperationResult Implements ICacheClient.Add

    End Function

    Public Function Delete(ByVal Key As String) As CacheOperationResult Implements ICacheClient.Delete

    End Function

    Public Function [Get](ByVal Key As String) As Object Implements ICacheClient.Get

    End Function

    Public Function Save(ByVal Key As String, ByVal [Object] As Object) As CacheOperationResult Implements ICacheClient.Save

    End Function

    Public Function Save(ByVal Key As String, ByVal [Object] As Object, ByVal TTL As TimeSpan) As CacheOperationResult Implements ICacheClient.Save

    End Function

    Public Function Update(ByVal Key As String, ByVal [Object] As Object) As CacheOperationResult Implements ICacheClient.Update

    End Function

    Public Function Update(ByVal Key As String, ByVal [Object] As Object, ByVal TTL As TimeSpan) As CacheOperationResult Implements ICacheClient.Update

    End Function

    ''' <summary>
    ''' Counter values and deltas are unsigned 64-bit; unlike Increment, this overload also takes a
    ''' TTL.
    ''' </summary>
    Public Function Decrement(ByVal Key As String, ByVal DefaultValue As ULong, ByVal Delta As ULong, ByVal TTL As TimeSpan) As ULong Implements ICacheClient.Decrement

    End Function

    Public Function Increment(ByVal Key As String, ByVal DefaultValue As ULong, ByVal Delta As ULong) As ULong Implements ICacheClient.Increment

    End Function
End Class
