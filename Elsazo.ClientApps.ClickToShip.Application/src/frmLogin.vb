' Login dialog: OK validates the input controls, checks the trimmed user name and password through
' UserService, and shows a message for each rejection. On success it loads the user's record,
' group and permission list into MainModule.LoggedInUser.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Lib.Enums

Public Class frmLogin

    Private Sub LoginForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Applies the skin name saved in the application's registry settings.
        DefaultLookAndFeel1.LookAndFeel.SetSkinStyle(GetSetting("ClickToShip6", "Software\Quadetro\ClickToShip6", "DefaultSkin"))

        ' Attaches the validation rules that ValidateChildren checks in btnOK_Click.
        ValidationProvider1.AddHandlers()
        Me.txtUserName.Focus()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Me.ValidateChildren = True Then
            ' Both fields are trimmed, so leading or trailing spaces never affect the login check.
            Select Case UserService.PerformLogin(txtUserName.Text.Trim, txtPassword.Text.Trim)
                Case LoginEnum.InvalidUsername
                    Helpers.ShowErrorMessage("Invalid username", "ClickToShip")
                Case LoginEnum.InvalidPassword
                    Helpers.ShowErrorMessage("Invalid password", "ClickToShip")
                Case LoginEnum.DeactivatedUserAccount
                    Helpers.ShowErrorMessage("This user account has been deactivated", "ClickToShip")
                Case LoginEnum.Success ' Successful login
                    ' On a modal dialog, setting DialogResult closes it once this handler returns.
                    Me.DialogResult = DialogResult.OK

                    Dim userRecord As UserRecord = UserService.GetByUserLoginUserRecord(Me.txtUserName.Text.Trim)
                    Dim userGroupRecord As UserGroupRecord = Nothing
                    Dim userGroupPermissionRecordList As List(Of UserGroupPermissionRecord) = Nothing

                    ' The user's Group_ID selects which group and permissions go into CurrentUser.
                    UserGroupService.GetOne(userRecord.Group_ID, userGroupRecord, userGroupPermissionRecordList)
                    MainModule.LoggedInUser = New CurrentUser(userRecord, userGroupRecord, userGroupPermissionRecordList)
                ' Any other result is ignored and the dialog stays open.
                Case Else

            End Select
        End If
    End Sub


End Class
