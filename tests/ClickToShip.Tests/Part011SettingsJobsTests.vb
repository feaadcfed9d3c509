''' <summary>
''' The Settings page's jobs of the main window (connections, accounts, users and groups) through
''' 006's services as the forms call them.
''' </summary>
<Collection("LocalDatabases")>
Public Class Part011SettingsJobsTests
    Implements IClassFixture(Of Part006Databases), IClassFixture(Of Part015WebServices)

    Public Sub New(Databases As Part006Databases, Host As Part015WebServices)
    End Sub

    Private Shared Function SavedSettings() As SystemSettingRecord
        Using DB As New DBs.DBMain(False)
            Return DB.DB.SelectAll(Of SystemSettingRecord).Single()
        End Using
    End Function

    ''' <summary>
    ''' frmConnectionStrings saves the secure flag with the server name; its Test reaches the service
    ''' only at the address they make together.
    ''' </summary>
    <Fact>
    Public Sub Connections_TheSavedSecureFlag_IsWhereTheConnectionTestGoes()
        Dim Settings = SettingsService.GetSettings
        Try
            Settings.WebServerSecureConnection = True
            SettingsService.SaveSettings(Settings)

            Dim Saved = SavedSettings()
            Assert.True(Saved.WebServerSecureConnection)
            Assert.ThrowsAny(Of Exception)(Sub() SettingsService.TestNetworkConnection(Saved))
        Finally
            Settings.WebServerSecureConnection = False
            SettingsService.SaveSettings(Settings)
        End Try

        SettingsService.TestNetworkConnection(SavedSettings())
    End Sub

    ''' <summary>
    ''' frmAccounts' Delete: the account the installation is registered under stays.
    ''' </summary>
    <Fact>
    Public Sub RemoveAccount_OfTheRegisteredAccount_IsRefusedAndKeepsIt()
        Part015WebServicesTests.EnsureRegistered()
        Dim Number = SettingsService.GetSettings.Customer_AcctNo
        If AccountService.GetByNumberAccountRecord(Number) Is Nothing Then AccountService.SaveAccountRecord(Part015WebServicesTests.LocalAccount(Number, "Cedar Trading"))

        Assert.Equal("CannotDeleteDefaultAccount", AccountService.RemoveAccount(Number).ErrorCodes.Single.Code)
        Assert.NotNull(AccountService.GetByNumberAccountRecord(Number))
    End Sub

    ''' <summary>
    ''' frmUsersGroups and frmUsersAddEdit: a login is taken once; editing a user with the stored
    ''' password keeps it; a group with a user is kept until the user is deleted, then goes with its
    ''' permissions.
    ''' </summary>
    <Fact>
    Public Sub UsersAndGroups_ALoginIsTakenOnce_AndAGroupGoesOnlyWithoutUsers()
        Dim Group As New UserGroupRecord With {.Group_Name = "Packers", .Group_Description = "Packing bench"}
        UserGroupService.Add(Group, New List(Of UserGroupPermissionRecord) From {New UserGroupPermissionRecord With {.Permission_ID = 10, .Checked = True}})
        UserService.SaveUserRecord(New UserRecord With {.User_Name = "Layla", .User_Login = "layla", .Password = "pa55", .Active = False, .Group_ID = Group.ID})

        Dim User = UserService.GetByUserLoginUserRecord("layla")
        Assert.True(UserService.UserNameExist(New UserRecord With {.User_Login = "layla"}))
        Assert.False(UserService.UserNameExist(User))
        User.Active = True
        UserService.SaveUserRecord(User)
        Assert.Equal(CTSLib.Enums.LoginEnum.Success, UserService.PerformLogin("layla", "pa55"))

        Assert.True(UserGroupService.HasUsers(Group))
        UserService.DeleteUserRecord(User)
        Assert.False(UserGroupService.HasUsers(Group))
        UserGroupService.Delete(Group)

        Assert.DoesNotContain(UserGroupService.GetAll(), Function(o) o.ID = Group.ID)
        Using DB As New DBs.DBMain(False)
            Assert.Empty(DB.DB.SelectAll(Of UserGroupPermissionRecord)("select * from UserGroupsPermissions where Group_ID=" & Group.ID))
        End Using
    End Sub

    ''' <summary>
    ''' View stock ranges (frmStock): beside the shared stock it lists each active range of an account
    ''' that takes its waybills from its own stock, with the waybills left in it.
    ''' </summary>
    <Fact>
    Public Sub StockView_ListsTheActiveRangeOfAnOwnStockAccount()
        Dim Account = Part015WebServicesTests.LocalAccount("100900", "Olive Press")
        Account.RangeTypeEXP = 3
        AccountService.SaveAccountRecord(Account)
        Dim Range As New CTSLib.AccountRangeRecord With {.AccountID = Account.ID, .ProductGroup = "EXP", .FromWaybill = 7100, .ToWaybill = 7199, .CurrentWaybill = 7150,
            .RangeType = 1, .Active = True, .LastUsed = Date.Now, .TS = Date.Now}
        Using DB As New DBs.DBMain(False)
            DB.DB.Add(Range)
        End Using
        Try
            Using Stock As New App.frmStock()
                Stock.Show()
                Dim Rows = CType(Stock.gcStockRanges.DataSource, List(Of App.PresentationEntities.StockRange))
                Assert.Equal({"EXP", "DOM"}, Rows.Where(Function(o) o.Type = "Shared Stock Range").Select(Function(o) o.ProductGroup))
                Dim Own = Assert.Single(Rows, Function(o) o.AccountNumber = "100900")
                Assert.Equal("EXP", Own.ProductGroup)
                Assert.Equal(50, Own.Count)
            End Using
        Finally
            Using DB As New DBs.DBMain(False)
                DB.DB.Delete(Range)
            End Using
            AccountService.DeleteAccountRecord(Account)
        End Try
    End Sub

    ''' <summary>
    ''' frmAccountsAddEdit: the EORI number is checked against the account's country, not the
    ''' installation's.
    ''' </summary>
    <Fact>
    Public Sub AccountsAddEdit_EORIOfTheAccountsCountry_Passes()
        App.MainModule.SelectedLanguage = New CTSLib.Entities.LanguageRecord With {.Code = "en"}
        Dim Country As String = If(SettingsService.GetSettings.Country_Code = "AE", "JO", "AE")
        Using Form As New App.frmAccountsAddEdit()
            Form.Show()
            Form.cmbCountry.SelectedValue = Country
            Form.txtEORI.Text = Country & "100200300"
            Assert.False(Part011ShipmentEntryTests.Refuses(Form.txtEORI))
        End Using
    End Sub

End Class
