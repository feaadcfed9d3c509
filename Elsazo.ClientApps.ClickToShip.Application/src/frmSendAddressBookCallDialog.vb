' Sends the address book through the address book service, as the background step of a call
' dialog. The form holds no data of its own. DoWork makes the single call and leaves Nothing in
' e.Result on success, or the exception on failure.
Imports Elsazo.ClientApps.ClickToShip.Lib.Services


Public Class frmSendAddressBookCallDialog
    Inherits Application.frmBaseCallDialog

#Region " Constructors "

    Public Sub New(ByVal ParentForm As Form)
        MyBase.New(ParentForm)

        '  This call is required by the designer.
        InitializeComponent()

    End Sub

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' No response is checked here, so only an exception counts as failure.
    ''' </summary>
    Protected Overrides Sub backgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)

        Try
            AddressBookService.SendAddressBook()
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
