''' <summary>
''' A local database reached through TConnectionProvider (VistaDB or SQL Server), mapped by
''' Elsazo.Core.DbRepo.BaseDb.
''' </summary>
Public MustInherit Class BaseDBNew(Of TConnectionProvider As {Class, IDbConnection, New})
    Inherits BaseDb(Of TConnectionProvider)
    Implements IBaseDB

    Public Sub New(ByVal ConnectionString As String,
                   Optional ByVal StartTransaction As Boolean = False,
                   Optional ByVal IsolationLevel As IsolationLevel = Data.IsolationLevel.ReadUncommitted)
        MyBase.New(ConnectionString, StartTransaction, IsolationLevel)
    End Sub

    ''' <summary>
    ''' Runs in the same batch as the INSERT, so it reads back the identity that insert made.
    ''' </summary>
    Public Overrides ReadOnly Property IdentityCommand As String
        Get
            Return "SELECT SCOPE_IDENTITY()"
        End Get
    End Property

    Public Overloads Function SelectAll(Of TEntity As New)(ByVal FindMember1 As String, ByVal WithValueEquals1 As Object,
                                                           ByVal FindMember2 As String, ByVal WithValueEquals2 As Object) As List(Of TEntity) Implements IBaseDB.SelectAll
        Dim SearchOptions As New Elsazo.Core.SearchOptions(FindMember1, WithValueEquals1)
        SearchOptions.FilterOptions.Add(New Elsazo.Core.FilterByOptions(FindMember2, Elsazo.Core.FilterByOptions.FilterOperatorOptions.EqualsTo, WithValueEquals2))
        Return SelectAll(Of TEntity)(SearchOptions)
    End Function

End Class
