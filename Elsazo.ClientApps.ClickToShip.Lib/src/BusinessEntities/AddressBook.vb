Namespace BusinessEntities

    ''' <summary>
    ''' An address book company as a business entity; EntityConverter copies it to and from
    ''' DBs.AddressBookEntities.AddressBookRecord property by property.
    ''' </summary>
    Public Class AddressBook

    End Class

End Namespace
