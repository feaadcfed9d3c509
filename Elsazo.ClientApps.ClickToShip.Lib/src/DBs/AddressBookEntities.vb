Namespace Global.Elsazo.ClientApps.ClicktoShip.DBs.AddressBookEntities

    ''' <summary>
    ''' A row of the older Address_Book table as DBService.GetDBint reads it, and the database-side
    ''' form of BusinessEntities.AddressBook for EntityConverter.
    ''' </summary>
    Public Class AddressBookRecord

        Public Property First_Name As String

    End Class

End Namespace
