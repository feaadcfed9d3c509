' Stand-in for VistaDB's VistaDBParameter and its collection: named values bound to SQLite.
Namespace VistaDB.Provider

    ''' <summary>
    ''' Parameters hold only what callers set, with the defaults shown on each property, and the
    ''' collection keeps them in a list in the order they were added, each Add returning its
    ''' position. Names are matched without regard to case; a name not in the list gives -1, which
    ''' the name-based remove, get and set pass on as an index.
    ''' </summary>
    Public Class VistaDBParameter
        Inherits DbParameter

        Public Sub New()
        End Sub

        Public Sub New(ParameterName As String, Value As Object)
            Me.ParameterName = ParameterName
            Me.Value = Value
        End Sub

        Public Overrides Property DbType As DbType = DbType.Object
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean = True
        Public Overrides Property ParameterName As String = String.Empty
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = String.Empty
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property Value As Object

        Public Overrides Sub ResetDbType()
            DbType = DbType.Object
        End Sub

    End Class

    Public Class VistaDBParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly _Items As New List(Of DbParameter)

        Public Overrides Function Add(value As Object) As Integer
            _Items.Add(DirectCast(value, DbParameter))
            Return _Items.Count - 1
        End Function

        Public Overrides Sub AddRange(values As Array)
            For Each Item As Object In values
                Add(Item)
            Next
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _Items.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return _Items
            End Get
        End Property

        Public Overrides Sub Clear()
            _Items.Clear()
        End Sub

        Public Overrides Function Contains(value As Object) As Boolean
            Return _Items.Contains(TryCast(value, DbParameter))
        End Function

        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            DirectCast(_Items, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return _Items.GetEnumerator()
        End Function

        Public Overrides Function IndexOf(value As Object) As Integer
            Return _Items.IndexOf(TryCast(value, DbParameter))
        End Function

        Public Overrides Function IndexOf(parameterName As String) As Integer
            Return _Items.FindIndex(Function(P) String.Equals(P.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            _Items.Insert(index, DirectCast(value, DbParameter))
        End Sub

        Public Overrides Sub Remove(value As Object)
            _Items.Remove(TryCast(value, DbParameter))
        End Sub

        Public Overrides Sub RemoveAt(index As Integer)
            _Items.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(parameterName As String)
            _Items.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return _Items(index)
        End Function

        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            Return _Items(IndexOf(parameterName))
        End Function

        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            _Items(index) = value
        End Sub

        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            _Items(IndexOf(parameterName)) = value
        End Sub

    End Class

End Namespace
