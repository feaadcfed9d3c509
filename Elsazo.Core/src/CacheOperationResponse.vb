''' <summary>
''' Pairs a cached value with the result code of its operation.
''' </summary>
Public Class CacheOperationResponse
    Public Property Value() As Object
    Public Property CacheOperationResult() As CacheOperationResult
End Class
