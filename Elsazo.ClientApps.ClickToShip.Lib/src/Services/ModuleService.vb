' Loads module records once, sorted by ID, and caches them in a shared field. Later calls return
' that same list instance without touching the database.
Imports Elsazo.ClientApps.Lib.Framework
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Namespace Services
Public Class ModuleService

    Private Shared _Modules As List(Of ModuleRecord)

    Public Shared Function GetAll() As List(Of ModuleRecord)
        If _Modules IsNot Nothing Then
            Return _Modules
        End If
        Using DB As New DBs.DBMain(False)
            Dim Modules = DB.DB.SelectAll(Of ModuleRecord)()
            _Modules = Modules.OrderBy(Function(Record) Record.ID).ToList
        End Using
        Return _Modules
    End Function

End Class

End Namespace
