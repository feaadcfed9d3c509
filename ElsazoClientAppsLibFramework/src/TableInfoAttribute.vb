''' <summary>
''' Maps an entity class to its table, as Elsazo.Core.DbRepo.TableInfo.
''' </summary>
<AttributeUsage(AttributeTargets.[Class])>
Public Class TableInfoAttribute
    Inherits Elsazo.Core.DbRepo.TableInfo

    Public Sub New(TableName As String, Optional IdentityColumn As String = "ID", Optional ServerSideIdentity As Boolean = True)
        MyBase.New(TableName, IdentityColumn, ServerSideIdentity)
    End Sub

End Class
