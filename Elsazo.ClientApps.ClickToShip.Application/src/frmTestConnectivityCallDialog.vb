' Tests the network connection described by a system settings record, as the background step of a
' call dialog. The constructor stores the record, and DoWork hands it to the settings service.
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services


Public Class frmTestConnectivityCallDialog
    Inherits Application.frmBaseCallDialog

#Region " Declarations "

    Private _SystemSettingRecord As SystemSettingRecord = Nothing

#End Region

#Region " Constructors "

    Public Sub New(ByVal ParentForm As Form, ByVal SystemSettingRecord As SystemSettingRecord)
        MyBase.New(ParentForm)

        '  This call is required by the designer.
        InitializeComponent()

        '  Add any initialization after the InitializeComponent() call.
        _SystemSettingRecord = SystemSettingRecord

    End Sub

#End Region

#Region " Private Methods "

    Protected Overrides Sub backgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)

        Try
            ' No return value is examined. The test passes when the call returns normally, and any
            ' exception it throws becomes e.Result for the completion handler.
            SettingsService.TestNetworkConnection(_SystemSettingRecord)
            e.Result = Nothing

        Catch ex As Exception
            e.Result = ex
        End Try
    End Sub

    Protected Overrides Sub backgroundWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        MyBase.backgroundWorker_ProgressChanged(sender, e)
    End Sub

    Protected Overrides Sub backgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        MyBase.backgroundWorker_RunWorkerCompleted(sender, e)
    End Sub

#End Region

End Class
