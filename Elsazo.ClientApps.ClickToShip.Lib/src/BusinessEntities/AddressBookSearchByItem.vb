Namespace BusinessEntities

    ''' <summary>
    ''' A field the address book list can be searched by; PropertyName is the AddressBookFlatRecord
    ''' property the filter uses.
    ''' </summary>
    Public Class AddressBookSearchByItem

        Public Property ID As Int32 = 0
        Public Property Text As String = String.Empty
        Public Property PropertyName As String

        Public Sub New(ID As Int32, Text As String, PropertyName As String)
            Me.ID = ID
            Me.Text = Text
            Me.PropertyName = PropertyName
        End Sub

    End Class

End Namespace
