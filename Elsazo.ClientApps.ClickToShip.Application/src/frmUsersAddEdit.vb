Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Public Class frmUsersAddEdit
#Region "Private Properties"
	''' <summary>
	''' Stays Nothing for a new user and holds the user being edited otherwise; Save copies the form
	''' fields into this same object before passing it to UserService.
	''' </summary>
	Private _UserRecord As UserRecord = Nothing
	Private _UserGroups As List(Of UserGroupRecord) = Nothing
#End Region

#Region "Public Properties"
	Public WriteOnly Property UserRecord As UserRecord
		Set(value As UserRecord)
			_UserRecord = value
		End Set
	End Property
#End Region

#Region "Form Controls' Events"
	Private Sub frmUsersAddEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		' Groups are bound first because assigning SelectedValue below only selects an item once
		' DataSource and ValueMember are set.
		BindUserGroups()

		If _UserRecord IsNot Nothing Then
			txtName.Text = _UserRecord.User_Name
			txtUserName.Text = _UserRecord.User_Login
			txtPassword.Text = _UserRecord.Password
			txtConfirmPassword.Text = _UserRecord.Password
			cmbGroups.SelectedValue = _UserRecord.Group_ID
			chkbActive.Checked = _UserRecord.Active

			' The login cannot be changed while editing, so the duplicate check at save runs on
			' the existing login.
			txtUserName.Enabled = False
			txtUserName.TabStop = False
			txtName.Focus()

			' For system users, the password fields are the only ones left enabled.
			If _UserRecord.IsSystemUser Then
				txtName.Enabled = False
				cmbGroups.Enabled = False
				chkbActive.Enabled = False
				txtPassword.Focus()
			End If
		End If

		ValidationProvider1.AddHandlers()
	End Sub

	Private Sub bbiSave_Click(sender As Object, e As EventArgs) Handles bbiSave.ItemClick
		If Me.ValidateChildren Then
			If ValidatePassword() = True Then
				If _UserRecord Is Nothing Then _UserRecord = New UserRecord
				_UserRecord.User_Name = txtName.Text.Trim
				_UserRecord.User_Login = txtUserName.Text.Trim
				_UserRecord.Password = txtPassword.Text.Trim
				_UserRecord.Group_ID = Convert.ToInt32(cmbGroups.SelectedValue)
				_UserRecord.Active = chkbActive.Checked

				' A True result means the login is already taken. The record's fields are filled
				' in before this call because UserNameExist receives the record itself.
				If ValidateLoginName() Then
					ValidationProvider1.SetError(txtUserName, "Username exists")
					Exit Sub
				Else
					ValidationProvider1.SetError(txtUserName, String.Empty)
				End If

				UserService.SaveUserRecord(_UserRecord)

				' An OK result tells the caller a save happened; Cancel closes without setting it.
				Me.DialogResult = DialogResult.OK
				Me.Close()
			End If
		End If
	End Sub

	Private Sub bbiCancel_Click(sender As Object, e As EventArgs) Handles bbiCancel.ItemClick
		Me.Close()
	End Sub
#End Region

#Region "Private Functions"
	Private Function ValidateLoginName() As Boolean
		' When the trimmed login is empty, the function returns the default False, so no lookup is
		' made.
		If String.IsNullOrEmpty(txtUserName.Text.Trim) = False Then
			Return UserService.UserNameExist(_UserRecord)
		End If
	End Function

	Private Function ValidatePassword() As Boolean
		' Both boxes are compared after trimming, so "abc " matches "abc". If both are empty, only
		' txtPassword gets the "Password is required" error.
		If String.IsNullOrEmpty(txtPassword.Text.Trim) = False OrElse String.IsNullOrEmpty(txtConfirmPassword.Text.Trim) = False Then
			If String.Equals(txtPassword.Text.Trim, txtConfirmPassword.Text.Trim) = False Then
				ValidationProvider1.SetError(txtPassword, "Passwords do not match")
				ValidationProvider1.SetError(txtConfirmPassword, "Passwords do not match")
				Return False
			Else
				ValidationProvider1.SetError(txtPassword, String.Empty)
				ValidationProvider1.SetError(txtConfirmPassword, String.Empty)
				Return True
			End If
		End If
		ValidationProvider1.SetError(txtPassword, "Password is required")
		Return False
	End Function

	Private Sub BindUserGroups()
		_UserGroups = UserGroupService.GetAll()

		cmbGroups.DataSource = _UserGroups
		' These property names are matched as strings, so renaming them on UserGroupRecord breaks
		' the binding.
		cmbGroups.DisplayMember = "Group_Name"
		cmbGroups.ValueMember = "ID"
	End Sub
#End Region
End Class
