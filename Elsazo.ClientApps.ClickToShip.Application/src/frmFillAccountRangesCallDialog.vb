' Refreshes account stock ranges through AccountRangeService on a background worker, with no input
' beyond the parent form. Success leaves e.Result as Nothing. Any exception is stored in e.Result,
' including one from the base DoWork, since that call sits inside the Try.
Imports Elsazo.ClientApps.ClickToShip.Lib


Public Class frmFillAccountRangesCallDialog
    Inherits Elsazo.ClientApps.ClickToShip.Application.frmBaseCallDialog

    Public Sub New(ByVal ParentForm As Form)
        MyBase.New(ParentForm)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overrides Sub backgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Try
            MyBase.backgroundWorker_DoWork(sender, e)
            AccountRangeService.RefreshAccountsStockRanges()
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
