Imports System.ServiceModel
Imports System.Collections.Generic


''' <summary>
''' Marked Obsolete, so every reference raises a compiler warning. In Search, PageSize and PageIndex
''' default to 0. RecordCount is ByRef so the matching row count can be returned to the caller.
''' </summary>
<Obsolete("This is obsolete. build your own read operations")> _
<ServiceContract()> _
Public Interface IRead(Of TEntity)

    ''' <summary>
    ''' Returns a dataset representing the object with the specified key
    ''' </summary>
    ''' <param name="KeyName">Name of the key</param>
    ''' <param name="KeyValue">Value of the key</param>
    <OperationContract()> _
	Function GetOneByKey(ByVal KeyName As String, ByVal KeyValue As Object) As TEntity


    ''' <summary>
    ''' Returns a dataset representing a collection of objects 
    ''' </summary>
    ''' <param name="SearchInput">Search parameters</param>
    ''' <param name="PageSize">Number of records returned per page</param>
    ''' <param name="PageIndex">Page index. If Nothing, returns all records</param>
    ''' <param name="RecordCount">Number of rows that satisfies the search parameters</param>
    <OperationContract()> _
    Function Search(ByVal SearchInput As SearchOptions, Optional ByVal PageSize As Integer = 0, Optional ByVal PageIndex As Integer = 0, Optional ByRef RecordCount As Integer = 0) As List(Of TEntity)

End Interface
