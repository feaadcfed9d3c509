''' <summary>
''' Loads every user record and user group through the library services into form-level lists, then
''' binds a users grid and a groups grid, showing one at a time by ribbon page. Groups are fetched
''' before users are bound because the users grid shows a view list built from both lists. Each add,
''' edit or delete opens a dialog or calls a service, then refetches the changed list and rebinds
''' its grid. Nothing is updated in place, so the grids only change through these reloads.
''' </summary>
Public Class frmUsersGroups

    ''' <summary>
    ''' Raw records kept beside the view list so that delete can hand the service the data entity
    ''' rather than the grid's view object.
    ''' </summary>
    Private _UserRecords As List(Of [Lib].DataEntities.UserRecord) = Nothing
    ''' <summary>
    ''' Rebuilt on every BindUsersGrid call and used as the users grid's data source.
    ''' </summary>
    Private _UserRecordsView As List(Of PresentationEntities.UserRecordView) = Nothing
    Private _UserGroups As List(Of [Lib].DataEntities.UserGroupRecord) = Nothing

    ''' <summary>
    ''' Order matters: GetGroups must run before BindUsersGrid, which passes _UserGroups into the
    ''' view conversion.
    ''' </summary>
    Private Sub frmUsersGroups_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GetGroups()
        GetUsers()
        BindUsersGrid()
        BindGroupsGrid()
    End Sub

    Private Sub rcSecuritySettings_SelectedPageChanged(sender As Object, e As EventArgs) Handles rcSecuritySettings.SelectedPageChanged
        ' Page 0 shows only the users grid and page 1 only the groups grid; any other index leaves
        ' visibility as it was.
        Select Case _
        rcSecuritySettings.SelectedPage.PageIndex
            Case 0 'Users
                grdUsers.Visible = True
                grdGroups.Visible = False
            Case 1 'Groups
                grdUsers.Visible = False
                grdGroups.Visible = True
        End Select
    End Sub

    Private Sub GetUsers()
        _UserRecords = [Lib].Services.UserService.GetAllUserRecords()
    End Sub

    Private Sub GetGroups()
        _UserGroups = [Lib].Services.UserGroupService.GetAll()
    End Sub

    Private Sub BindUsersGrid()
        ' Uses whatever _UserGroups holds now, so a group change needs only this rebind, not a
        ' user refetch.
        _UserRecordsView = ConvertToUserRecordsView(_UserRecords, _UserGroups)
        grdUsers.DataSource = _UserRecordsView
        grdUsers.RefreshDataSource()
    End Sub

    Private Sub BindGroupsGrid()
        grdGroups.DataSource = _UserGroups
        grdGroups.RefreshDataSource()
    End Sub

#Region "Users"
    Private Sub bbiAddUser_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddUser.ItemClick
        Using dlg As New frmUsersAddEdit()
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                GetUsers()
                BindUsersGrid()
            End If
        End Using
    End Sub

    Private Sub EditUser()
        ' GetFocusedRow gives Nothing when no row is focused, for example on an empty grid, and
        ' the method then does nothing.
        Dim obj As PresentationEntities.UserRecordView = CType(grdvUsers.GetFocusedRow(), PresentationEntities.UserRecordView)
        If obj IsNot Nothing Then
            'security check
            'Check if its trying to modify a builtin user while the logged in user is not a BuiltIn user
            If obj.IsSystemUser AndAlso MainModule.LoggedInUser IsNot Nothing AndAlso MainModule.LoggedInUser.User.IsSystemUser = False Then
                ShowErrorMessage(ResourcesHelper.CannotModifyBuiltInUserMessage, ResourcesHelper.ClickToShipMessage)
                Return
            End If


            Using dlg As New frmUsersAddEdit()
                ' The dialog gets a new UserRecord filled from the view row's fields, so edits
                ' never touch the bound row; the grid changes only through the reload after OK.
                Dim urCopy As New [Lib].DataEntities.UserRecord()
                urCopy.ID = obj.ID
                urCopy.Group_ID = obj.Group_ID
                urCopy.IsSystemUser = obj.IsSystemUser
                urCopy.Password = obj.Password
                urCopy.User_Login = obj.User_Login
                urCopy.User_Name = obj.User_Name
                urCopy.Active = obj.Active
                dlg.UserRecord = urCopy

                ' On any result other than OK the cached lists and grid stay untouched.
                If dlg.ShowDialog(Me) = DialogResult.OK Then
                    GetUsers()
                    BindUsersGrid()
                End If
            End Using
        End If
    End Sub

    Private Sub bbiEditUser_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEditUser.ItemClick
        EditUser()
    End Sub

    Private Sub bbiDeleteUser_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDeleteUser.ItemClick
        Dim objView As PresentationEntities.UserRecordView = CType(grdvUsers.GetFocusedRow(), PresentationEntities.UserRecordView)
        If objView IsNot Nothing Then
            ' Unlike edit, deleting a built-in user is refused no matter who is logged in.
            If objView.IsSystemUser Then
                ShowErrorMessage(ResourcesHelper.CannotDeleteBuiltInUserMessage, ResourcesHelper.ClickToShipMessage)
                Return
            End If

            ' Button2 makes No the default, so pressing Enter does not delete.
            Dim result As DialogResult = MessageBox.Show(Me, ResourcesHelper.DeletetionConfirmationMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If result = System.Windows.Forms.DialogResult.Yes Then
                'get the obj from _UserRecords
                Dim matchingObj As [Lib].DataEntities.UserRecord = _UserRecords.Find(Function(o) o.ID = objView.ID)

                ' The record passed here comes from the Find on _UserRecords by the view row's ID,
                ' and is Nothing if the cache holds no such ID.
                [Lib].Services.UserService.DeleteUserRecord(matchingObj)
                GetUsers()
                BindUsersGrid()
            End If
        End If
    End Sub

    Private Sub bbiCancelUser_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCancelUser.ItemClick
        ' Both cancel buttons simply close the form; nothing is pending to save.
        Me.Close()
    End Sub
#End Region

#Region "Groups"
    Private Sub bbiAddGroup_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddGroup.ItemClick
        Using dlg As New frmUserGroupsAddEdit()
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                GetGroups()
                BindGroupsGrid()
            End If
        End Using
    End Sub

    Private Sub EditGroup()
        Dim obj As [Lib].DataEntities.UserGroupRecord = CType(grdvGroups.GetFocusedRow(), [Lib].DataEntities.UserGroupRecord)
        If obj IsNot Nothing Then
            Using dlg As New frmUserGroupsAddEdit()
                ' Unlike user edit, the group dialog receives only the ID.
                dlg.UserGroupID = obj.ID
                If dlg.ShowDialog(Me) = DialogResult.OK Then
                    GetGroups()
                    BindGroupsGrid()
                    ' The users grid is rebound without refetching users, so its view is rebuilt
                    ' against the updated groups.
                    BindUsersGrid()
                End If
            End Using
        End If
    End Sub

    Private Sub bbiEditGroup_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEditGroup.ItemClick
        EditGroup()
    End Sub

    Private Sub bbiDeleteGroup_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDeleteGroup.ItemClick
        Dim obj As [Lib].DataEntities.UserGroupRecord = CType(grdvGroups.GetFocusedRow(), [Lib].DataEntities.UserGroupRecord)
        If obj IsNot Nothing Then
            'check if its a system grp
            If obj.Group_IsSystem Then
                ShowErrorMessage(ResourcesHelper.CannotDeleteBuiltInGroupMessage, ResourcesHelper.ClickToShipMessage)
                Return
            End If

            ' The confirmation comes before the membership check, so HasUsers is only called after
            ' the user answers Yes.
            Dim result As DialogResult = MessageBox.Show(Me, ResourcesHelper.DeletetionConfirmationMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If result = System.Windows.Forms.DialogResult.Yes Then
                'check if the grp has users
                If [Lib].Services.UserGroupService.HasUsers(obj) Then
                    ShowErrorMessage(ResourcesHelper.CannotDeleteGroupBecauseOfAssignedUsersMessage, ResourcesHelper.ClickToShipMessage)
                    Return
                Else
                    ' Only the groups grid is refreshed; users are unaffected because a group with
                    ' users never reaches this call.
                    [Lib].Services.UserGroupService.Delete(obj)
                    GetGroups()
                    BindGroupsGrid()
                End If
            End If
        End If
    End Sub

    Private Sub bbiCancelGroup_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCancelGroup.ItemClick
        Me.Close()
    End Sub
#End Region

    Private Sub grdUsers_DoubleClick(sender As Object, e As EventArgs) Handles grdUsers.DoubleClick
        ' Double-clicking a row runs the same path as the Edit button, including the built-in user
        ' check.
        EditUser()
    End Sub

    Private Sub grdGroups_DoubleClick(sender As Object, e As EventArgs) Handles grdGroups.DoubleClick
        ' Same path as the Edit Group button; with no focused row nothing happens.
        EditGroup()
    End Sub
End Class
