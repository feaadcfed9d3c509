' Stand-in for VistaDB's VistaDBConnectionStringBuilder: data source, password and open mode.
Namespace VistaDB.Provider

    Public Class VistaDBConnectionStringBuilder
        Inherits DbConnectionStringBuilder

        Public Sub New()
        End Sub

        Public Sub New(ConnectionString As String)
            Me.ConnectionString = ConnectionString
        End Sub

        Public Property DataSource As String
            Get
                Return If(ContainsKey("Data Source"), CStr(Me("Data Source")), String.Empty)
            End Get
            Set(value As String)
                Me("Data Source") = value
            End Set
        End Property

        ''' <summary>
        ''' Kept in the connection string; the SQLite files are not encrypted, so it is not applied.
        ''' </summary>
        Public Property Password As String
            Get
                Return If(ContainsKey("Password"), CStr(Me("Password")), String.Empty)
            End Get
            Set(value As String)
                Me("Password") = value
            End Set
        End Property

        Public Property OpenMode As VistaDBDatabaseOpenMode
            Get
                Return If(ContainsKey("Open Mode"), CType(CInt(Me("Open Mode")), VistaDBDatabaseOpenMode), VistaDBDatabaseOpenMode.NonexclusiveReadWrite)
            End Get
            Set(value As VistaDBDatabaseOpenMode)
                Me("Open Mode") = CInt(value)
            End Set
        End Property

    End Class

End Namespace
