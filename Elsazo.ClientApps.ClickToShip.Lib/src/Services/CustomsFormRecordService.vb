' Loads every customs form record from the main database through a short-lived connection.
Namespace Services
Public Class CustomsFormRecordService

    Public Shared Function GetAll() As List(Of CustomsFormRecord)
        Using DB As New ClicktoShip.DBs.DBMain
            Return DB.DB.SelectAll(Of CustomsFormRecord)
        End Using
    End Function


End Class

End Namespace
