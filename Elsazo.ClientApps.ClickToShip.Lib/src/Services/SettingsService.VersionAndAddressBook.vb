' Reads the program version and the default address book record from the System_Settings table.
Imports Elsazo.ClientApps.Lib.Framework
Imports Elsazo.ClientApps.ClicktoShip.DBs.AddressBookEntities
Imports Elsazo.ClientApps.ClicktoShip.DBs

Namespace Services

    Partial Public Class SettingsService

        Public Shared Function GetSystemVersion() As Integer
            Using DB As New DBMain(False)
                ' The scalar result is converted to Integer implicitly on return.
                Return DB.DB.ExecuteScalar("SELECT Program_Version FROM System_Settings")
            End Using
        End Function

        Public Shared Function GetAddressBookDB() As Elsazo.ClientApps.ClicktoShip.DBs.DataEntities.DBRecord
            Using DB As New DBs.DBMain(False)
                Dim DefaultAddressBookID As Integer = CInt(DB.DB.ExecuteScalar("SELECT Default_Address_Book FROM System_Settings"))

                ' All DB records are loaded and filtered in memory; First throws
                ' InvalidOperationException when no record has the default ID.
                Return (From RightDB In DB.DB.SelectAll(Of DBs.DataEntities.DBRecord)
                        Where RightDB.ID = DefaultAddressBookID).First
            End Using
        End Function

    End Class

End Namespace
