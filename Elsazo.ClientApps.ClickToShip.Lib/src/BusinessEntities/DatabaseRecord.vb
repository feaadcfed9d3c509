' Plain holder describing one database component: ID, type number, name, file name, description,
' version, whether it exists, and the VistaDB open mode used.
Imports VistaDB

Namespace BusinessEntities

    Public Class DatabaseRecord

        Public Sub New()

        End Sub

        Public Property ID As Integer
        Public Property ComponentType As Integer
        Public Property Name As String
        Public Property FileName As String
        Public Property Description As String
        Public Property OpenMode As VistaDBDatabaseOpenMode
        Public Property Version As Integer
        Public Property Exists As Boolean

    End Class

End Namespace
