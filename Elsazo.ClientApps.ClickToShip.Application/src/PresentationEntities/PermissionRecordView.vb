Namespace PresentationEntities
''' <summary>
''' A permission as the user group's grid shows it, ticked when the group holds it.
''' </summary>
Public Class PermissionRecordView
    Inherits Elsazo.ClientApps.ClickToShip.Lib.DataEntities.PermissionRecord

    Public Property Checked As Boolean

End Class
End Namespace
