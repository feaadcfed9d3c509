' Contract for an index of entity objects: store one or many, fetch or test existence by id, and
' search with a SearchQuery and optional SearchSettings. Each operation comes in a blocking form
' and a Task-returning form, and TEntity must be a reference type.
Imports System.Threading.Tasks

Public Interface IDocumentIndex

    Sub Index(Of TEntity As Class)(ByVal [Object] As TEntity)
    Function IndexAsync(Of TEntity As Class)(ByVal [Object] As TEntity) As Task
    Sub IndexMany(Of TEntity As Class)(ByVal Objects As IEnumerable(Of TEntity))
    Function IndexManyAsync(Of TEntity As Class)(ByVal Objects As IEnumerable(Of TEntity)) As Task

    Function [Get](Of TEntity As Class)(ByVal Id As Object) As TEntity
    Function GetAsync(Of TEntity As Class)(ByVal Id As Object) As Task(Of TEntity)

    Function Exists(Of TEntity As Class)(ByVal Id As Object) As Boolean
    Function ExistsAsync(Of TEntity As Class)(ByVal Id As Object) As Task(Of Boolean)

    Function Search(Of TEntity As Class)(ByVal SearchQuery As SearchQuery, Optional SearchSettings As SearchSettings = Nothing) As SearchResult(Of TEntity)
    Function SearchAsync(Of TEntity As Class)(ByVal SearchQuery As SearchQuery, Optional SearchSettings As SearchSettings = Nothing) As Task(Of SearchResult(Of TEntity))
End Interface
