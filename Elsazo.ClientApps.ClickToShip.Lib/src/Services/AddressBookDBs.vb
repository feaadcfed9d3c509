' Exposes the default address book database record, fetched again from SettingsService on every
' read.
Imports Elsazo.ClientApps.ClicktoShip.DBs

Namespace Services
    Module AddressBookDBs

        Public ReadOnly Property AddressBookDB() As Elsazo.ClientApps.ClicktoShip.DBs.DataEntities.DBRecord
            Get
                Return SettingsService.GetAddressBookDB()
            End Get
        End Property

    End Module
End Namespace
