Imports System.ServiceModel
Imports System.ServiceModel.Web


Namespace DbRepo
''' <summary>
''' Has no ServiceContract attribute, so it is used in process. The generic selects and
''' ExecuteStoredProcedure require TEntity to have a parameterless constructor, so each row can be
''' built as a new instance. Add, ExecuteSP's output list and ExecuteStoredProcedure take ByRef
''' arguments, so the implementation may replace the caller's object. The Execute* members run
''' caller-built command text as given. Readers from ExecuteReader and ExecuteSP are forward-only
''' and read-only, and the caller reads and closes them. Delete and DeleteAll are generic only where
''' the entity type cannot be inferred from an argument.
''' </summary>
Public Interface IBaseDB

	''' <summary>
	''' Returns a list of values
	''' </summary>
	''' <param name="FindMember">the name of the field in the table</param>
	''' <param name="WithValueEquals">string or numeric value</param>
	''' <returns>a list of entities values</returns>
	Function SelectAll(Of TEntity As New)(ByVal FindMember As String, ByVal WithValueEquals As Object) As List(Of TEntity)

	''' <summary>
	''' Returns a list of values
	''' </summary>
	''' <param name="SearchOptions">Search parameters</param>
	''' <returns>a list of entities values</returns>
	Function SelectAll(Of TEntity As New)(ByVal SearchOptions As SearchOptions) As List(Of TEntity)

	''' <summary>
	''' Returns a list of values
	''' </summary>
	''' <param name="QueryText">QueryText</param>
	''' <returns>a list of entities values</returns>
	Function SelectAll(Of TEntity As New)(ByVal QueryText As String) As List(Of TEntity)

	''' <summary>
	''' Returns a list of values
	''' </summary>
	''' <returns>a list of entities values</returns>
	Function SelectAll(Of TEntity As New)() As List(Of TEntity)

    ''' <summary>
    ''' Returns the entity with the specified key
    ''' </summary>
    ''' <param name="Key">the key to be fetched</param>
    ''' <returns>the entity</returns>
    ''' <remarks>if more than one record is returned, the first on is returned</remarks>
    Function SelectByKey(Of TEntity As New)(ByVal Key As Object) As TEntity

	''' <summary>
	''' Insert an entity to the DB
	''' </summary>
	''' <param name="Entity">The Entity to be added</param>
	Sub Add(ByRef Entity As Object)
    ''' <summary>
    ''' Update an entity in the DB
    ''' </summary>
    ''' <param name="Entity">The Entity to be updated</param>
    Sub Update(ByVal Entity As Object)
	''' <summary>
	''' Remove an entity in the DB
	''' </summary>
	''' <param name="Key">The key of the Entity to be removed</param>
	Sub Delete(Of TEntity)(ByVal Key As Object)
	''' <summary>
	''' Remove an entity in the DB
	''' </summary>
	''' <param name="Entity">The Entity to be removed</param>
	Sub Delete(ByVal Entity As Object)
	''' <summary>
	''' Remove all entities in the DB
	''' </summary>
	Sub DeleteAll(Of TEntity)()
	''' <summary>
	''' Remove all entities in the DB
	''' </summary>
	Sub DeleteAll(Of TEntity)(ByVal SearchOptions As SearchOptions)

	''' <summary>
	''' Remove all entities in the DB
	''' </summary>
	Sub DeleteAll(ByVal EntityList As Object)

	''' <summary>
	''' Executes the querys and returnes the number of rows affected
	''' </summary>
	''' <param name="CommandText">command to execute</param>
	''' <returns>number of rows affected</returns>
	Function ExecuteNonQuery(ByVal CommandText As String) As Integer

	''' <summary>
	''' Gets one value from one row and one column from a dataset
	''' </summary>
	''' <param name="CommandText">command to execute</param>
	''' <returns>value</returns>
	Function ExecuteScalar(ByVal CommandText As String) As Object

	''' <summary>
	''' Executes query and returns a DataTable object with a copy of the recordset created. 
	''' </summary>
	''' <param name="CommandText">command to execute</param>
	''' <returns>DataTable object</returns>
	Function ExecuteCommand(ByVal CommandText As String) As DataTable

	''' <summary>
	''' Executes the query and returns a datareader.  The cursor is Forward-only/read-only.
	''' </summary>
	''' <param name="CommandText">command to execute</param>
	''' <returns>The reader</returns>
	Function ExecuteReader(ByVal CommandText As String) As IDataReader

	''' <summary>
	'''	Executes the query and returns a datareader.  This overload can take a CommandBehavior 
	'''	to specifies a description of the results of the query and its effect on the database. 
	''' </summary>
	''' <param name="CommandText">command to execute</param>
	''' <param name="CommandBehavior">specifies a description of the results of the query and its effect on the database</param>
	''' <returns>The reader</returns>
	Function ExecuteReader(ByVal CommandText As String, ByVal CommandBehavior As CommandBehavior) As IDataReader
    ''' <summary>
    ''' Executes the stored procedure.
    ''' </summary>
    ''' <param name="SPName">store procedure name</param>
    ''' <param name="InputParameters">Input parameters</param>
    ''' <param name="OutputParameters">Returning values</param>
    ''' <returns>Datareader</returns>
    Function ExecuteSP(ByVal SPName As String, ByVal InputParameters As ArrayList, ByRef OutputParameters As ArrayList) As IDataReader

	''' <summary>
	''' Executes a stored procedure and returns its rows as entities
	''' </summary>
	''' <param name="StoredProcedureInfo">the stored procedure to execute</param>
	''' <returns>a list of entities values</returns>
	Function ExecuteStoredProcedure(Of TEntity As New)(ByRef StoredProcedureInfo As StoredProcedureInfo) As List(Of TEntity)

	''' <summary>
	''' When in a transaction, commit the transaction
	''' </summary>
	Sub CompleteTransaction()

	''' <summary>
	''' Read-only: callers can use the connection but cannot swap it.
	''' </summary>
	ReadOnly Property Connection() As IDbConnection

	ReadOnly Property IdentityCommand() As String

End Interface
End Namespace
