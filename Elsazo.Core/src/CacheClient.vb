Imports System.Threading.Tasks

''' <summary>
''' Outcome of a cache call; Save, Add, Update and Delete on ICacheClient return one of these
''' values.
''' </summary>
Public Enum CacheOperationResult
    Success
    Failure
    KeyAlreadyExists
    KeyDoesNotExist
    ObjectLocked
    ObjectNotLocked
End Enum

''' <summary>
''' Defines the interface to be implemented by a cache client
''' </summary>
''' <remarks>
''' Use this interface when you need a general purpose caching.
''' If you are using Couchbase server 2.0, do not use this interface.
''' Fall back to the COuchbase provided 2.0 SDK.
''' </remarks>
Public Interface ICacheClient
    ''' <summary>
    ''' Returns the stored value as Object; callers cast it to the type they saved.
    ''' </summary>
    Function [Get](ByVal Key As String) As Object
    Function Save(ByVal Key As String, ByVal [Object] As Object) As CacheOperationResult
    ''' <summary>
    ''' The TTL overloads set an expiry for the entry; the overloads without it leave expiry to
    ''' the implementation.
    ''' </summary>
    Function Save(ByVal Key As String, ByVal [Object] As Object, ByVal TTL As TimeSpan) As CacheOperationResult
    Function Add(ByVal Key As String, ByVal [Object] As Object) As CacheOperationResult
    Function Add(ByVal Key As String, ByVal [Object] As Object, ByVal TTL As TimeSpan) As CacheOperationResult
    Function Update(ByVal Key As String, ByVal [Object] As Object) As CacheOperationResult
    Function Update(ByVal Key As String, ByVal [Object] As Object, ByVal TTL As TimeSpan) As CacheOperationResult
    Function Delete(ByVal Key As String) As CacheOperationResult
    ''' <summary>
    ''' Counters are unsigned 64-bit values; only Decrement takes a TTL.
    ''' </summary>
    Function Increment(ByVal Key As String, ByVal DefaultValue As UInt64, ByVal Delta As UInt64) As UInt64
    Function Decrement(ByVal Key As String, ByVal DefaultValue As UInt64, ByVal Delta As UInt64, ByVal TTL As TimeSpan) As UInt64
End Interface

''' <summary>
''' Defines the interface to be implemented by a cache client.
''' </summary>
''' <remarks>
''' Use this interface when you need a general purpose caching.
''' If you are using Couchbase server 2.0, do not use this interface.
''' Fall back to the COuchbase provided 2.0 SDK.
''' </remarks>
Public Interface ICacheClient2
    ''' <summary>
    ''' ICacheClient2 wraps every result in CacheOperationResponse instead of returning raw
    ''' values, and stores string values only.
    ''' </summary>
    Function [Get](ByVal Key As String) As CacheOperationResponse
    Function GetAsync(ByVal Key As String) As Task(Of CacheOperationResponse)
    Function Exists(Key As String) As CacheOperationResponse
    Function ExistsAsync(ByVal Key As String) As Task(Of CacheOperationResponse)

    ''' <summary>
    ''' TTL is optional and nullable; Nothing means no expiry is supplied to the implementation.
    ''' </summary>
    Function Save(ByVal Key As String, ByVal Value As String, Optional ByVal TTL As TimeSpan? = Nothing) As CacheOperationResponse
    Function SaveAsync(ByVal Key As String, ByVal Value As String, Optional ByVal TTL As TimeSpan? = Nothing) As Task(Of CacheOperationResponse)
    Function Add(ByVal Key As String, ByVal Value As String, Optional ByVal TTL As TimeSpan? = Nothing) As CacheOperationResponse
    Function AddAsync(ByVal Key As String, ByVal Value As String, Optional ByVal TTL As TimeSpan? = Nothing) As Task(Of CacheOperationResponse)
    Function Update(ByVal Key As String, ByVal Value As String, Optional ByVal TTL As TimeSpan? = Nothing) As CacheOperationResponse
    Function UpdateAsync(ByVal Key As String, ByVal Value As String, Optional ByVal TTL As TimeSpan? = Nothing) As Task(Of CacheOperationResponse)
    Function Delete(Key As String) As CacheOperationResponse
    Function DeleteAsync(ByVal Key As String) As Task(Of CacheOperationResponse)

    ''' <summary>
    ''' Delta is typed Object with a default of 1, so the counter steps by one when it is
    ''' omitted.
    ''' </summary>
    Function Increment(ByVal Key As String, Optional ByVal Delta As Object = 1) As CacheOperationResponse
    Function IncrementAsync(ByVal Key As String, Optional ByVal Delta As Object = 1) As Task(Of CacheOperationResponse)
    Function Decrement(ByVal Key As String, Optional ByVal Delta As Object = 1) As CacheOperationResponse
    Function DecrementAsync(ByVal Key As String, Optional ByVal Delta As Object = 1) As Task(Of CacheOperationResponse)
End Interface

''' <summary>
''' Defines the interface to be implemented by a cache client factory
''' </summary>
Public Interface ICacheClientFactory
    ''' <summary>
    ''' Returns the older ICacheClient contract, not ICacheClient2; Options carries the settings
    ''' for the named cache.
    ''' </summary>
    Function Create(ByVal CacheName As String, Options As CacheClientOptions) As ICacheClient

End Interface
