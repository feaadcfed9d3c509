Namespace PresentationEntities
''' <summary>
''' A user as the users grid shows it, with the name of the user's group.
''' </summary>
Public Class UserRecordView
    Inherits Elsazo.ClientApps.ClickToShip.Lib.DataEntities.UserRecord

    Public Property GroupName As String

End Class
End Namespace
