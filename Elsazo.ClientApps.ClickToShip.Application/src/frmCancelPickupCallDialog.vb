' Cancels a pickup on a background worker. The constructor keeps the record it is given. DoWork
' asks PickupService to cancel it, marks it Cancelled and saves it. Any exception is handed back
' through e.Result instead of being thrown, and the progress and completion overrides only forward
' to the base dialog.
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Public Class frmCancelPickupCallDialog
    Inherits Elsazo.ClientApps.ClickToShip.Application.frmBaseCallDialog

    Private _PickupRecord As PickupRecord = Nothing

    Public Sub New(ByVal ParentForm As Form, ByVal PickupRecord As PickupRecord)
        MyBase.New(ParentForm)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        _PickupRecord = PickupRecord
    End Sub

    Protected Overrides Sub backgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)
        Try
            PickupService.CancelPickupRecord(_PickupRecord)
            ' Cancelled is set only after CancelPickupRecord returns, so a failed cancellation
            ' leaves the flag unchanged and skips the save.
            _PickupRecord.Cancelled = True
            PickupService.SavePickupRecord(_PickupRecord)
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
