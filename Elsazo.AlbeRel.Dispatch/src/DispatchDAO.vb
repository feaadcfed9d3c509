''' <summary>
''' An Entity Framework ObjectContext whose container name is always DispatchDAO; the constructors
''' take the configured named connection, a connection string, or an EntityConnection.
''' </summary>
Public Class DispatchDAO
    Inherits System.Data.Objects.ObjectContext

    Public Sub New()
        MyBase.New("name=DispatchDAO", "DispatchDAO")
    End Sub

    Public Sub New(ByVal connectionString As String)
        MyBase.New(connectionString, "DispatchDAO")
    End Sub

    Public Sub New(ByVal connection As System.Data.EntityClient.EntityConnection)
        MyBase.New(connection, "DispatchDAO")
    End Sub
End Class
