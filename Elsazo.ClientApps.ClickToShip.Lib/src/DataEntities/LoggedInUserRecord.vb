' Maps a LoggedInUsers row recording a user name with a machine name and IP address; its strings
' start empty.
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities

    <TableInfo("LoggedInUsers", "ID", True)>
    Public Class LoggedInUserRecord

        Public Property ID As Integer = 0
        Public Property UserName As String = String.Empty
        Public Property MachineName As String = String.Empty
        Public Property IPAddress As String = String.Empty

    End Class

End Namespace
