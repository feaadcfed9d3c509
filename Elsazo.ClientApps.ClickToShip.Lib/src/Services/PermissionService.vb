' Returns every permission record from the main database sorted by ID, opening a new connection
' for each call.
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClicktoShip.DBs

Namespace Services
Public Class PermissionService

    Public Shared Function GetAll() As List(Of PermissionRecord)
        Using DB As New DBMain(False)
            Dim Permissions = DB.DB.SelectAll(Of PermissionRecord)()
            Return Permissions.OrderBy(Function(Record) Record.ID).ToList
        End Using
    End Function

End Class

End Namespace
