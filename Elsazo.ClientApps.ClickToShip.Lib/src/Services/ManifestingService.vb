' Loads every manifest record from the main database through a connection that is opened and
' disposed within the single call.
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClicktoShip.DBs
Namespace Services
Public Class ManifestingService

    Public Shared Function GetAll() As List(Of ManifestRecord)
        Using DB As New DBs.DBMain(False)
            Return DB.DB.SelectAll(Of ManifestRecord)
        End Using
    End Function

End Class

End Namespace
