' Lets the logged-in user change their password. The old password is checked through UserService
' first, then the new and confirmation entries must match, and only then is the new password
' written to the logged-in user's record and saved. Each failed check shows its message through
' ValidationProvider1 and stops, leaving the dialog open. Cancel closes without saving.
Imports DevExpress.XtraBars
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities

Public Class frmSecurityPasswordForm


#Region " Events "


    Private Sub frmSecurityPasswordForm_Load( _
         ByVal sender As System.Object, _
         ByVal e As System.EventArgs _
    ) Handles MyBase.Load

        ValidationProvider1.AddHandlers()

        '; set username before the old password textbox to avoid Autofill password kick in
        txtUserName.Text = MainModule.LoggedInUser.User.User_Login
        txtOldPassword.Focus()

    End Sub '; frmSecurityPasswordForm_Load


    Private Sub bbiOK_Click( _
         ByVal sender As System.Object, _
         ByVal e As System.EventArgs _
    ) Handles bbiOK.ItemClick
        ' If any child control fails its own validation, the service is never called.
        If Not Me.ValidateChildren Then
            Exit Sub
        End If

        Dim user As UserRecord

        '; Validate Old Password.
        If Not UserService.ValidatePassword(MainModule.LoggedInUser.User.User_Login, txtOldPassword.Text.Trim) Then
            Me.ValidationProvider1.SetError(txtOldPassword, ResourcesHelper.InvalidOldPasswordMessage)
            Exit Sub
        Else
            ' Clears any error left from an earlier failed attempt.
            Me.ValidationProvider1.SetError(txtOldPassword, String.Empty)
        End If

        ' The comparison is case-sensitive and runs on trimmed text, so "abc " and "abc" count as
        ' a match.
        If Not String.Equals(txtNewPassword.Text.Trim, txtConfirmPassword.Text.Trim) Then
            Me.ValidationProvider1.SetError(txtNewPassword, ResourcesHelper.NewConfirmationPasswordMismatchMessage)
            Me.ValidationProvider1.SetError(txtConfirmPassword, ResourcesHelper.NewConfirmationPasswordMismatchMessage)
            Exit Sub
        Else
            Me.ValidationProvider1.SetError(txtNewPassword, String.Empty)
            Me.ValidationProvider1.SetError(txtConfirmPassword, String.Empty)
        End If
        '; change password

        user = MainModule.LoggedInUser.User
        ' The password is stored trimmed, just as the old password was trimmed when it was
        ' checked.
        user.Password = txtNewPassword.Text.Trim
        UserService.SaveUserRecord(user)

        Me.Close()

    End Sub '; bbiOK_Click


    Private Sub bbiCancel_Click( _
         ByVal sender As System.Object, _
         ByVal e As System.EventArgs _
    ) Handles bbiCancel.ItemClick
        Me.Close()
    End Sub '; bbiCancel_Click

#End Region


End Class
