' Runs the given upgrade task records through UpgradingService on a background worker. The
' constructor stores the list, DoWork processes it, and UpgradeTaskRecords returns that same list
' reference afterward. Success leaves e.Result as Nothing, and a failure stores the caught
' exception there. Progress and completion just forward to the base dialog.
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClicktoShip.DBs.DataEntities

Public Class frmCheckForUpgradesCallDialog
    Inherits Elsazo.ClientApps.ClickToShip.Application.frmBaseCallDialog

    Private _UpgradeTaskRecords As List(Of UpgradeTaskRecord) = Nothing

    ''' <summary>
    ''' Returns the list reference held since construction; DoWork never replaces it.
    ''' </summary>
    Public ReadOnly Property UpgradeTaskRecords As List(Of UpgradeTaskRecord)
        Get
            Return _UpgradeTaskRecords
        End Get
    End Property

    Public Sub New(ByVal ParentForm As Form, ByVal UpgradeTaskRecords As List(Of UpgradeTaskRecord))
        MyBase.New(ParentForm)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        _UpgradeTaskRecords = UpgradeTaskRecords
    End Sub

    Protected Overrides Sub backgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        ' The base DoWork call sits outside the Try, so an exception it raises is not turned into
        ' e.Result here.
        MyBase.backgroundWorker_DoWork(sender, e)
        Try
            UpgradingService.ProcessUpgradeTasks(_UpgradeTaskRecords)
            e.Result = Nothing
        Catch ex As Exception
            e.Result = ex
        End Try
    End Sub

    Protected Overrides Sub backgroundWorker_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs)
        MyBase.backgroundWorker_ProgressChanged(sender, e)
    End Sub

    Protected Overrides Sub backgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        MyBase.backgroundWorker_RunWorkerCompleted(sender, e)
    End Sub

End Class
