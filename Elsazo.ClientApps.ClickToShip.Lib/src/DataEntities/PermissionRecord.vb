' Maps a Permissions row: a permission's text and the ID of the module it belongs to.
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities

    <TableInfoAttribute("Permissions", "ID", True)>
    Public Class PermissionRecord

        Public Property ID As Integer

        Public Property Text As String

        Public Property Module_ID As Integer

    End Class
End Namespace
