Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities

Namespace PresentationEntities
''' <summary>
''' Extends the flat address book record with an image for display, and the base record supplies all
''' other data.
''' </summary>
Friend Class AddressBookFlatRecordView
    Inherits AddressBookFlatRecord

#Region "Fields"

    ''' <summary>
    ''' Backing field for Image, which stays Nothing until it is set.
    ''' </summary>
    Private _Image As System.Drawing.Image

#End Region

#Region "Properties"

    Public Property Image() As System.Drawing.Image
        Get
            Return _Image
        End Get
        Set(ByVal value As System.Drawing.Image)
            _Image = value
        End Set
    End Property

#End Region

End Class
End Namespace
