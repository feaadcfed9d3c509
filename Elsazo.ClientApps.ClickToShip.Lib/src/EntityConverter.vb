Imports Z.ExtensionMethods
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities

''' <summary>
''' Converts address book entries between the business type and the database record type, one
''' direction per method.
''' </summary>
Public Class EntityConverter

    Public Shared Function ToAddressBook(DBad As DBs.AddressBookEntities.AddressBookRecord) As BusinessEntities.AddressBook
        Dim AbRec As New BusinessEntities.AddressBook
        ' AbRec becomes whatever CopyFromEntity returns, which need not be the instance
        ' created above.
        AbRec = AbRec.CopyFromEntity(DBad)
        Return AbRec
    End Function

    Public Shared Function ToDBAddressBook(Ad As BusinessEntities.AddressBook) As DBs.AddressBookEntities.AddressBookRecord
        Dim AddressRec As New DBs.AddressBookEntities.AddressBookRecord
        ' As in ToAddressBook, the caller gets the object returned by CopyFromEntity, which need
        ' not be AddressRec.
        AddressRec = AddressRec.CopyFromEntity(Ad)
        Return AddressRec
    End Function

End Class
