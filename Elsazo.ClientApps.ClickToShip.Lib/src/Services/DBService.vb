' Reads every row of the Address_Book table into records and returns the first one whose
' First_Name equals a fixed value.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClicktoShip.DBs
Imports Elsazo.ClientApps.ClicktoShip.DBs.AddressBookEntities
Namespace Services

    Public Class DBService

        Public Shared Function GetDBint() As AddressBookRecord
            Using DB As New DBMain(False)

                Dim sql As String = "SELECT * FROM Address_Book"
                Dim ReadsomeData As New List(Of AddressBookRecord)
                Dim cmd As New CommandManager(DB.DB, sql)
                Dim dr = cmd.ExecuteReader
                Try
                    While dr.Read = True
                        Dim ABRec As New AddressBookRecord
                        ABRec.Initialize(dr)
                        ReadsomeData.Add(ABRec)
                    End While
                Finally
                    ' The reader is disposed in Finally, so it is released even when Initialize
                    ' throws, before the connection's Using block ends.
                    dr.Dispose()
                End Try

                ' List.Find returns Nothing when no row matches.
                Return ReadsomeData.Find(Function(x) x.First_Name = "ROBIN")

            End Using
        End Function
    End Class
End Namespace
