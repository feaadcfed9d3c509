Imports Elsazo.ClientApps.ClicktoShip.DBs
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.Lib.Framework

Namespace Services

    ''' <summary>
    ''' Stores logged-in user records through a DBMain connection that each method opens and
    ''' disposes on its own. Save first removes the other rows that share the record's machine name,
    ''' then adds or updates the record itself, so a saved record replaces earlier ones for that
    ''' machine. GetAll lists every record but one ID, and Delete removes one by key.
    ''' </summary>
    Public Class LoggedInUsersService

        Public Shared Function GetAll(IdToBeExcluded As Integer) As List(Of LoggedInUserRecord)
            Using DBMain As New Elsazo.ClientApps.ClicktoShip.DBs.DBMain
                Dim SearchOptions = New Elsazo.ClientApps.Lib.Framework.SearchOptions()
                ' Returns every record except the one whose ID equals IdToBeExcluded.
                SearchOptions.FilterOptions.Add(New FilterByOptions("ID", FilterByOptions.FilterOperatorOptions.NotEqualsTo, IdToBeExcluded))
                Return DBMain.DB.SelectAll(Of LoggedInUserRecord)(SearchOptions)
            End Using
        End Function

        Public Shared Sub Save(ByRef LoggedInUserRecord As LoggedInUserRecord)
            Using DBMain As New Elsazo.ClientApps.ClicktoShip.DBs.DBMain
                'Deleting all others for the same machine
                For Each Other In DBMain.DB.SelectAll(Of LoggedInUserRecord)("MachineName", LoggedInUserRecord.MachineName)
                    ' Comparing IDs keeps the caller's own stored row; for a new record with ID 0,
                    ' every existing row for that machine is removed, so rows 4 and 9 for one
                    ' machine are both deleted before the add.
                    If Other.ID <> LoggedInUserRecord.ID Then DBMain.DB.Delete(Other)
                Next
                ' An ID of 0 marks a new record; any other ID is updated in place.
                If LoggedInUserRecord.ID = 0 Then
                    DBMain.DB.Add(LoggedInUserRecord)
                Else
                    DBMain.DB.Update(LoggedInUserRecord)
                End If
            End Using
        End Sub

        Public Shared Sub Delete(ID As Integer)
            Using DBMain As New Elsazo.ClientApps.ClicktoShip.DBs.DBMain
                DBMain.DB.Delete(Of LoggedInUserRecord)(ID)
            End Using
        End Sub

    End Class

End Namespace
