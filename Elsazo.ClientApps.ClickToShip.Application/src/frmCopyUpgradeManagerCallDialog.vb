''' <summary>
''' Moves UpgradeManager.exe from the Temp subfolder of the application directory into the
''' application directory itself on a background worker. It copies with overwrite and then deletes
''' the Temp copy. The constructor takes only the parent form, and progress and completion forward
''' to the base dialog.
''' </summary>
Public Class frmCopyUpgradeManagerCallDialog
    Inherits Elsazo.ClientApps.ClickToShip.Application.frmBaseCallDialog

    Public Sub New(ByVal ParentForm As Form)
        MyBase.New(ParentForm)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
    End Sub

    Protected Overrides Sub backgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)
        Try
            System.IO.File.Copy(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Temp\UpgradeManager.exe"), System.IO.Path.Combine(My.Application.Info.DirectoryPath, "UpgradeManager.exe"), True)
            ' The delete runs only after the copy succeeded, so if the copy throws, the Temp file
            ' is kept and the exception goes to e.Result.
            System.IO.File.Delete(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Temp\UpgradeManager.exe"))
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

End Class
