''' <summary>
''' Carries a search's count, documents, id strings and execution time.
''' </summary>
Public Class SearchResult(Of TEntity)

    Public Property Count As Long

    Public Property Documents As IEnumerable(Of TEntity)

    Public Property Ids As String()

    Public Property ExecutionTime As Int32

End Class
