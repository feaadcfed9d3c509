' Runs the account service's registered-accounts update on the base dialog's background worker.
' The form keeps no state of its own, and its progress and completion handlers only call the base
' versions.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Imports System.Data.SqlClient
Imports System.ComponentModel

Public Class frmUpdateRegisteredAccountsInformationCallDialog
    Inherits Application.frmBaseCallDialog

    Public Sub New(ByVal ParentForm As Form)
        MyBase.new(ParentForm)

        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    Protected Overrides Sub backgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' -- Call the base function first. --
        MyBase.backgroundWorker_DoWork(sender, e)

        Try
            ' This single call is the whole job; the worker reports no progress while it runs.
            AccountService.UpdateRegisteredAccountsInformation()

            ' Nothing means success; the Catch stores the exception here instead, so
            ' BackgroundWorker does not place it in e.Error.
            e.Result = Nothing
        Catch ex As Exception
            e.Result = ex
        End Try
    End Sub

    Protected Overrides Sub backgroundWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        ' -- Call the base function first. --
        MyBase.backgroundWorker_ProgressChanged(sender, e)
    End Sub

    Protected Overrides Sub backgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' -- Call the base function first. --
        MyBase.backgroundWorker_RunWorkerCompleted(sender, e)
    End Sub

End Class
