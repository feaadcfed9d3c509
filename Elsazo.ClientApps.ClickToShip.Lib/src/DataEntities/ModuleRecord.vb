' Maps a Modules row: an ID and its text.
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities

    <TableInfoAttribute("Modules", "ID", True)>
    Public Class ModuleRecord

        Public Property ID As Integer

        Public Property Text As String

    End Class
End Namespace
