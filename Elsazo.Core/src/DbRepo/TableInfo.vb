' Attribute placed on a class to name the database table it maps to, its identity column, and
' whether that identity is generated server-side; omitted arguments default to "ID" and True.
Namespace DbRepo

    <AttributeUsage(AttributeTargets.[Class])>
    Public Class TableInfo
        Inherits Attribute

        Public Sub New(TableName As String, Optional IdentityColumn As String = "ID", Optional ServerSideIdentity As Boolean = True)
            _TableName = TableName
            _IdentityColumn = IdentityColumn
            _ServerSideIdentity = ServerSideIdentity
        End Sub

        Public Property TableName As String

        Public Property IdentityColumn As String

        Public Property ServerSideIdentity As Boolean

    End Class

End Namespace
