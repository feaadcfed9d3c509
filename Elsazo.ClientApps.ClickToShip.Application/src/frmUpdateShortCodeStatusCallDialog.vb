''' <summary>
''' Runs LookupListsService.UpdateShortCodeStatus on the base call dialog's background worker. Any
''' exception is caught and put into e.Result, with Nothing meaning success, so a failure goes to
''' the base completion handler instead of escaping the worker thread. The progress and completion
''' overrides only defer to the base class.
''' </summary>
Public Class frmUpdateShortCodeStatusCallDialog
    Inherits frmBaseCallDialog

    Public Sub New(ByVal ParentForm As System.Windows.Forms.Form)
        MyBase.new(ParentForm)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Protected Overrides Sub backgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)

        Try
            [Lib].Services.LookupListsService.UpdateShortCodeStatus()
            e.Result = Nothing
        Catch ex As Exception
            e.Result = ex
        End Try
    End Sub

    Protected Overrides Sub backgroundWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        MyBase.backgroundWorker_ProgressChanged(sender, e)

        'Do NOT worry about UI of PROGRESSBAR
    End Sub

    Protected Overrides Sub backgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        MyBase.backgroundWorker_RunWorkerCompleted(sender, e)

    End Sub

End Class
