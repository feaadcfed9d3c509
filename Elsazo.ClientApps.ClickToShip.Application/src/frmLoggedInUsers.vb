' Shows logged-in user records in a grid, fetched when the form opens using the current user's ID;
' the cancel bar button closes the form.
Imports Elsazo.ClientApps.ClickToShip.Lib

Public Class frmLoggedInUsers

#Region "Form Events"
    Private Sub frmLoggedInUsers_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The list is fetched only here, so the grid does not update while the form stays open.
        Dim _Items As List(Of DataEntities.LoggedInUserRecord) = Services.LoggedInUsersService.GetAll(MainModule.LoggedInUserRecord.ID)
        grdLoggedInUsers.DataSource = _Items
        grdLoggedInUsers.RefreshDataSource()
    End Sub
#End Region

#Region "Bar Button Events"
    Private Sub bbiCancel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCancel.ItemClick
        Me.Close()
    End Sub
#End Region

End Class
