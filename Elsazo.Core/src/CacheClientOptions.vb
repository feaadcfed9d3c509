''' <summary>
''' Settings bag handed to cache client factories and constructors; unset Boolean properties default
''' to False.
''' </summary>
Public Class CacheClientOptions
    Public Property LogErrors() As Boolean
    Public Property ThrowOnConnectError() As Boolean
    Public Property ThrowOnOperationError() As Boolean
    Public Property RevertToDictionary() As Boolean
    Public Property ServerList() As String()
    Public Property OtherProperties() As IDictionary(Of String, Object)
End Class
