' Writes a message to the exception log through SettingsService on the base dialog's background
' worker, so logging does not block the UI thread. The constructor captures the message. DoWork
' passes it on and returns any failure as the exception in e.Result, so nothing escapes the worker
' thread.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports DevExpress.XtraEditors

Public Class frmLogExceptionCallDialog
    Inherits frmBaseCallDialog

#Region "[Private] Variables"

    ''' <summary>
    ''' Starts as an empty string, and the constructor replaces it with whatever the caller passes.
    ''' </summary>
    Private _Message As String = String.Empty

#End Region


#Region "Constructors"

    Public Sub New(ParentForm As Form, Message As String)
        MyBase.New(ParentForm)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _Message = Message

    End Sub

#End Region

#Region "Overridden Methods"

    Protected Overrides Sub backgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)

        Try
            MyBase.backgroundWorker_DoWork(sender, e)

            SettingsService.LogException(_Message)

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

#End Region

End Class
