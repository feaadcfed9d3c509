Imports Elsazo.ClientApps.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Enums
Imports Elsazo.ClientApps.ClicktoShip.DBs
Imports System.Security.Cryptography
Imports System.Text


Namespace Services
Public Class UserService

    ''' <summary>
    ''' Returns the first record whose User_Login equals UserID, or Nothing when none matches;
    ''' PerformLogin relies on that Nothing to report InvalidUserName.
    ''' </summary>
    Public Shared Function GetByUserLoginUserRecord(UserID As String) As UserRecord

        Using DB As New DBMain(False)
            Return DB.DB.SelectAll(Of UserRecord)("User_Login", UserID).FirstOrDefault
        End Using

    End Function

    Public Shared Sub DeleteUserRecord(User As UserRecord)

        Using DB As New DBMain(False)
            DB.DB.Delete(User)
        End Using

    End Sub

    Public Shared Function GetAllUserRecords() As List(Of UserRecord)

        Using DB As New DBMain(False)
            Return DB.DB.SelectAll(Of UserRecord)
        End Using

    End Function
    ''' <summary>
    ''' Opens its own DBMain and delegates to the Friend overload, which callers already holding a
    ''' DBMain can call directly to share it.
    ''' </summary>
    Public Shared Sub SaveUserRecord(UserRecord As UserRecord)

        Using DB As New DBMain(False)
            SaveUserRecord(UserRecord, DB)
        End Using

    End Sub
    ''' <summary>
    ''' Checks if account exist
    ''' </summary>
    Public Shared Function UserNameExist(UserRecord As UserRecord) As Boolean

        Using DB As New DBMain(False)
            Dim SearchOptions As New Framework.SearchOptions
            ' The ID filter excludes the record itself, so an edited user keeping its login is not
            ' counted as a duplicate; any other row with the same login gives True.
            SearchOptions.FilterOptions.Add(New FilterByOptions("User_Login", FilterByOptions.FilterOperatorOptions.EqualsTo, UserRecord.User_Login))
            SearchOptions.FilterOptions.Add(New FilterByOptions("ID", FilterByOptions.FilterOperatorOptions.NotEqualsTo, UserRecord.ID))
            Return IIf(DB.DB.SelectAll(Of UserRecord)(SearchOptions).FirstOrDefault Is Nothing, False, True)
        End Using

    End Function

    ''' <summary>
    ''' An ID of 0 marks a new record, which is hashed and added; otherwise the stored password is
    ''' read first so that a record passed back with its already-hashed password is not hashed a
    ''' second time.
    ''' </summary>
    Friend Shared Sub SaveUserRecord(UserRecord As UserRecord, DB As DBMain)

        If UserRecord.ID <> 0 Then
            Dim CurrentPassword As String = DB.DB.SelectAll(Of UserRecord)("ID", UserRecord.ID).FirstOrDefault.Password
            ' An incoming value equal to the stored hash is kept as is; any other value is treated
            ' as a new plain-text password and hashed.
            If String.Equals(CurrentPassword, UserRecord.Password) Then
                UserRecord.Password = CurrentPassword
            Else
                UserRecord.Password = HashData(UserRecord.Password)
            End If

            DB.DB.Update(UserRecord)
        Else
            UserRecord.Password = UserService.HashData(UserRecord.Password)
            DB.DB.Add(UserRecord)
        End If

    End Sub

    ''' <summary>
    ''' The user must exist, because the record is dereferenced without a check; PerformLogin makes
    ''' sure of this. A stored password that is empty or Nothing lets any supplied password pass.
    ''' </summary>
    Public Shared Function ValidatePassword(UserLogin As String, Password As String) As Boolean
        Dim User As UserRecord = GetByUserLoginUserRecord(UserLogin)
        If Not String.IsNullOrEmpty(User.Password) Then
            If Not String.Compare(UserService.HashData(Password), User.Password) = 0 Then
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Encodes the text as UTF-16, takes its MD5 digest and renders the 16 bytes as
    ''' hyphen-separated hex pairs (47 characters); saved and compared values both use this form.
    ''' </summary>
    Friend Shared Function HashData(ByVal s As String) As String
        Dim bytes() As Byte = New UnicodeEncoding().GetBytes(s)
        Dim hash() As Byte = New MD5CryptoServiceProvider().ComputeHash(bytes)
        Return BitConverter.ToString(hash)
    End Function

    ''' <summary>
    ''' The checks run in the order user, password, active, so a deactivated account given a wrong
    ''' password reports InvalidPassword.
    ''' </summary>
    Public Shared Function PerformLogin(UserName As String, Password As String) As Enums.LoginEnum
        Dim LoginUser As UserRecord = UserService.GetByUserLoginUserRecord(UserName)
        If LoginUser Is Nothing Then
            Return Enums.LoginEnum.InvalidUserName
        ElseIf Not UserService.ValidatePassword(LoginUser.User_Login, Password) Then
            Return Enums.LoginEnum.InvalidPassword
        ElseIf Not LoginUser.Active Then
            Return Enums.LoginEnum.DeactivatedUserAccount
        Else
            Return Enums.LoginEnum.Success
        End If
    End Function

End Class

End Namespace
