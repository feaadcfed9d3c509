' Lets the user check installed components for newer versions and start an upgrade. On load the
' form binds the upgrade task records prepared by the upgrading service, shows the last check date
' in the grid caption, and leaves Upgrade disabled. Check passes the grid's records to a dialog.
' On success the returned records replace the list, records with a newer available version become
' the required tasks, and the check time is saved. Upgrade saves those tasks, deletes the current
' user's logged-in record, then starts the upgrade manager.
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClicktoShip.DBs.DataEntities

Public Class frmCheckForUpgrades

    ''' <summary>
    ''' Backs the grid; replaced as a whole after each successful check.
    ''' </summary>
    Private _UpgradeTasks As List(Of DBs.DataEntities.UpgradeTaskRecord) = Nothing
    ''' <summary>
    ''' Stays Nothing until a check succeeds, which is why Upgrade starts disabled.
    ''' </summary>
    Private _RequiredTasks As List(Of DBs.DataEntities.UpgradeTaskRecord) = Nothing

    Private Sub frmCheckForUpgrades_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim _SystemSettingRecord As SystemSettingRecord = Services.SettingsService.GetSettings()
        ' Shown in the caption when no check time has ever been saved.
        Dim _DateSTR As String = ResourcesHelper.NeverMessage

        If _SystemSettingRecord.LastCheckForUpgrades IsNot Nothing Then
            _DateSTR = _SystemSettingRecord.LastCheckForUpgrades.Value.ToShortDateString()
        End If

        _UpgradeTasks = Services.UpgradingService.PrepareUpgradeTaskRecords()
        BindUpgradeTasks()
        grdvComponents.ViewCaption = String.Format(ResourcesHelper.CheckForUpgradesMessage, _DateSTR)

        bbiUpgrade.Enabled = False
    End Sub

    Private Sub BindUpgradeTasks()
        grdComponents.DataSource = _UpgradeTasks
        grdComponents.RefreshDataSource()
    End Sub

    Private Sub bbiCheck_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCheck.ItemClick
        ' The cast holds because BindUpgradeTasks only ever binds this list type.
        Dim UpgradeTaskRecords As List(Of DBs.DataEntities.UpgradeTaskRecord) = CType(grdComponents.DataSource, List(Of DBs.DataEntities.UpgradeTaskRecord))

        Using Dialog As frmCheckForUpgradesCallDialog = New frmCheckForUpgradesCallDialog(Me, UpgradeTaskRecords)
            If Dialog.Execute(True, False) Then
                _UpgradeTasks = Dialog.UpgradeTaskRecords
                BindUpgradeTasks()

                ' An available version of 3 against a current version of 2 is kept; equal versions
                ' are dropped.
                _RequiredTasks = _UpgradeTasks.FindAll(Function(Record) Record.AvailableVersion > Record.CurrentVersion).ToList()
                Dim _SystemSettingRecord As SystemSettingRecord = Services.SettingsService.GetSettings()
                ' Only a successful dialog updates the timestamp, so a cancelled check keeps the
                ' earlier date.
                _SystemSettingRecord.LastCheckForUpgrades = Date.Now
                Services.SettingsService.SaveSettings(_SystemSettingRecord)

                bbiUpgrade.Enabled = _RequiredTasks IsNot Nothing AndAlso _RequiredTasks.Count > 0

            End If
        End Using
    End Sub

    Private Sub bbiUpgrade_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiUpgrade.ItemClick
        Dim _SystemSettingRecord As SystemSettingRecord = Services.SettingsService.GetSettings()

        ' With security applied, any row returned for the current user's ID blocks the upgrade and
        ' opens the logged-in users list.
        If _SystemSettingRecord.Apply_Security AndAlso Services.LoggedInUsersService.GetAll(MainModule.LoggedInUserRecord.ID).Count > 0 Then
            MessageBox.Show(Me, ResourcesHelper.CannotUpgradeForLoggedInUsersMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Using LoggedInUsersFrm As frmLoggedInUsers = New frmLoggedInUsers()
                LoggedInUsersFrm.ShowDialog(Me)
            End Using
            Return
        End If

        If MessageBox.Show(ResourcesHelper.UpgradeConfirmationMessage, System.Windows.Forms.Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            ' The required tasks are saved before the upgrade manager is started.
            Services.UpgradingService.SaveUpgradeTasks(_RequiredTasks)
            Services.LoggedInUsersService.Delete(MainModule.LoggedInUserRecord.ID)
            Services.UpgradingService.StartUpgradeManager()
        End If
    End Sub

    Private Sub bbiCancel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCancel.ItemClick
        Me.Close()
    End Sub
End Class
