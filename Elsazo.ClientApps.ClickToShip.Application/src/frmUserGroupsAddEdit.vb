' A dialog for adding or editing a user group and the permissions it grants. On load it lists the
' modules. When a nonzero group ID was set beforehand, it also loads that group, its permission
' rows and its users. Otherwise it starts from the full permission list. Choosing a module filters
' the shared _Permissions list into the grid, and the select-all and clear-all buttons set every
' entry at once. Save checks the inputs and rejects a duplicate group, then adds or updates the
' group and closes with OK.
Imports Elsazo.ClientApps.ClickToShip.Application.PresentationEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Public Class frmUserGroupsAddEdit

#Region " Class Variables "
    Private _Modules As List(Of ModuleRecord) = Nothing
    Private _Permissions As List(Of PermissionRecordView) = Nothing
    ''' <summary>
    ''' Must be set before the form loads, because Load reads _UserGroupID to choose its mode; the
    ''' default of 0 means a new group.
    ''' </summary>
    Public WriteOnly Property UserGroupID As Integer
        Set(value As Integer)
            _UserGroupID = value
        End Set
    End Property

    Private _UserGroupID As Integer = 0
    Private _UserGroup As UserGroupRecord = Nothing
    Private _UserGroupPermissions As List(Of UserGroupPermissionRecord) = Nothing
    Private _Users As List(Of UserRecord) = Nothing

#End Region

#Region " Form Events "

    Private Sub frmUserGroupsAddEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.GetModules()
        Me.FillModules()

        ' Edit mode: the lines after GetOne read _UserGroup and _UserGroupPermissions, so that
        ' call is expected to fill both fields.
        If _UserGroupID <> 0 Then
            UserGroupService.GetOne(_UserGroupID,
                                    _UserGroup,
                                    _UserGroupPermissions)

            txtGroupName.Text = _UserGroup.Group_Name
            txtGroupDescription.Text = _UserGroup.Group_Description
            ' Merges every defined permission with this group's saved rows into view entries. The
            ' add branch passes only the full permission list.
            _Permissions = Helpers.ConvertToPermissionRecordView(PermissionService.GetAll, _UserGroupPermissions)

            GetRelatedUsers()
            FillRelatedUsers()

            ' A system group can be opened and viewed, but with Save disabled its changes cannot
            ' be stored.
            If _UserGroup.Group_IsSystem = True Then
                bbiSave.Enabled = False
            End If
        Else
            _Permissions = Helpers.ConvertToPermissionRecordView(PermissionService.GetAll)
        End If

        ' Each permission's display text is looked up in the Permissions resource, using the
        ' permission ID as the key.
        Dim rm As New Resources.ResourceManager("Elsazo.ClientApps.ClickToShip.Application.Permissions", GetType(My.Resources.Permissions).Assembly)
        For Each perm As PermissionRecordView In _Permissions
            perm.Text = rm.GetString(perm.ID)
        Next

        ' Selecting index 0 raises SelectedIndexChanged, which fills the grid. This step comes
        ' after _Permissions is built so FillPermissions has data to filter.
        If lstModules.Items.Count > 0 Then
            lstModules.SelectedIndex = 0
        End If
        
        ValidationProvider1.AddHandlers()
    End Sub

#End Region

#Region " .: Modules :. "

    Private Sub GetModules()
        _Modules = ModuleService.GetAll()
    End Sub

    ''' <summary>
    ''' Items are added in the same order as _Modules. FillPermissions relies on this to map a list
    ''' index straight back to its ModuleRecord.
    ''' </summary>
    Private Sub FillModules()
        If _Modules IsNot Nothing Then
            Dim rm As New Resources.ResourceManager("Elsazo.ClientApps.ClickToShip.Application.Modules", GetType(My.Resources.Modules).Assembly)

            For Each rec As ModuleRecord In _Modules
                lstModules.Items.Add(rm.GetString(rec.ID))
            Next
        End If
    End Sub

#End Region

#Region " .: Users :. "

    Private Sub GetRelatedUsers()
        ' Fetches every user and keeps those whose Group_ID equals this group's ID. It is only
        ' called in edit mode.
        _Users = UserService.GetAllUserRecords().FindAll(Function(Record As UserRecord) Record.Group_ID = _UserGroupID)
    End Sub

    Private Sub FillRelatedUsers()
        If _Users IsNot Nothing Then
            For Each rec As UserRecord In _Users
                lbUsers.Items.Add(rec.User_Name)
            Next
        End If
    End Sub

#End Region

#Region " .: Permissions :. "

    Private Sub FillPermissions()
        ' SelectedIndex is -1 when no module is selected, and the grid is then left as it is.
        If _Permissions IsNot Nothing AndAlso lstModules.SelectedIndex <> -1 Then
            Dim moduleId As ModuleRecord = _Modules(lstModules.SelectedIndex)
            Dim modulePermissions As List(Of PermissionRecordView) = _Permissions.FindAll(Function(Record As PermissionRecord) Record.Module_ID = moduleId.ID)

            ' The grid is rebound for every module, including one with no permissions.
            If modulePermissions IsNot Nothing Then
                grdPermissions.DataSource = modulePermissions
                grdPermissions.RefreshDataSource()
            End If
        End If
    End Sub

    Private Sub lstModules_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstModules.SelectedIndexChanged
        Cursor.Current = Cursors.WaitCursor

        FillPermissions()

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' A single click on a check-box cell toggles it. The code focuses that cell, opens its editor
    ''' and toggles it, then marks the click handled so the grid does not process the same click
    ''' again.
    ''' </summary>
    Private Sub grdvPermissions_MouseDown(sender As Object, e As MouseEventArgs) Handles grdvPermissions.MouseDown
        Dim hitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = grdvPermissions.CalcHitInfo(e.Location)

        If hitInfo.InRowCell AndAlso hitInfo.Column.RealColumnEdit.GetType() Is GetType(DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit) Then
            grdvPermissions.FocusedColumn = hitInfo.Column
            grdvPermissions.FocusedRowHandle = hitInfo.RowHandle

            grdvPermissions.ShowEditor()

            Dim check As DevExpress.XtraEditors.CheckEdit = CType(grdvPermissions.ActiveEditor, DevExpress.XtraEditors.CheckEdit)

            If check IsNot Nothing Then
                check.Toggle()
                DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
    End Sub

#End Region

#Region " Toolbar "

    ''' <summary>
    ''' Returns True when the trimmed name is non-empty and the service reports the group already
    ''' exists, so True means a conflict. An empty name leaves the default of False.
    ''' </summary>
    Private Function ValidateUserGroup() As Boolean
        Dim returnVal As Boolean

        If Not String.IsNullOrEmpty(txtGroupName.Text.Trim) Then
            returnVal = UserGroupService.UserGroupExists(_UserGroup)
        End If

        Return returnVal
    End Function

    Private Sub bbiSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSave.ItemClick
        If Me.ValidateChildren() Then
            If _UserGroup Is Nothing Then
                _UserGroup = New UserGroupRecord
            End If

            ' _UserGroup must hold the edited name before ValidateUserGroup runs, because the
            ' existence check is given that record.
            _UserGroup.Group_Name = txtGroupName.Text.Trim
            _UserGroup.Group_Description = txtGroupDescription.Text.Trim

            If ValidateUserGroup() Then
                ValidationProvider1.SetError(txtGroupName, ResourcesHelper.UserGroupExistsMessage)

                Return
            Else
                ValidationProvider1.SetError(txtGroupName, String.Empty)
            End If

            ' For a new group, one record is built for every permission view, including unchecked
            ' ones, and each carries its Checked flag.
            If _UserGroupID = 0 Then
                'Add a new user group
                If _UserGroupPermissions Is Nothing Then
                    _UserGroupPermissions = New List(Of UserGroupPermissionRecord)
                End If
                
                For Each perm As PermissionRecordView In _Permissions
                    Dim rec As New UserGroupPermissionRecord()
                    rec.Permission_ID = perm.ID
                    rec.Checked = perm.Checked
                    _UserGroupPermissions.Add(rec)
                Next

                UserGroupService.Add(_UserGroup, _UserGroupPermissions)
            Else
                'Update the user group
                Dim userGroupPermissions As New List(Of UserGroupPermissionRecord)

                ' For an existing group, the helper combines the current view entries with the
                ' rows loaded at startup to build the list sent to Update.
                userGroupPermissions = Helpers.ConvertToUserGroupPermissions(_Permissions, _UserGroupPermissions)

                UserGroupService.Update(_UserGroup, userGroupPermissions)
            End If

            ' Setting OK tells the caller a change was stored. Cancel and a system group's
            ' disabled Save leave the result unset.
            DialogResult = DialogResult.OK

            ' Close the form
            Me.Close()
        End If
    End Sub

    Private Sub bbiCancel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCancel.ItemClick
        ' Close the form
        Me.Close()
    End Sub

#End Region

    ''' <summary>
    ''' Sets Checked on every permission across all modules, not just the visible one, then calls
    ''' the selection handler directly to rebind the current module's grid.
    ''' </summary>
    Private Sub rbSelectAll_CheckedChanged(sender As Object, e As EventArgs) Handles rbSelectAll.CheckedChanged
        Cursor.Current = Cursors.WaitCursor

        SelectClearPermissions(_Permissions, True)

        lstModules_SelectedIndexChanged(Nothing, Nothing)

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub rbClearAll_CheckedChanged(sender As Object, e As EventArgs) Handles rbClearAll.CheckedChanged
        Cursor.Current = Cursors.WaitCursor

        SelectClearPermissions(_Permissions, False)

        lstModules_SelectedIndexChanged(Nothing, Nothing)

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' The loop runs over the _Permissions field, not the Permissions argument, and sets Checked to
    ''' Selected on each entry.
    ''' </summary>
    Private Sub SelectClearPermissions(Permissions As List(Of PermissionRecordView), Selected As Boolean)
        Dim indx As Integer = 0

        For indx = 0 To _Permissions.Count - 1
            _Permissions(indx).Checked = Selected
        Next
    End Sub
End Class
