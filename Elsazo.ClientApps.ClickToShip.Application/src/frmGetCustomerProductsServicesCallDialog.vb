' Fetches the customer's products and services local settings on a background worker. It takes no
' inputs and keeps no data on the form; only an exception, if one occurs, is returned through
' e.Result.
Imports System.ComponentModel
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Public Class frmGetCustomerProductsServicesCallDialog
    Inherits frmBaseCallDialog

#Region "Constructor"

    Public Sub New(ParentForm As System.Windows.Forms.Form)
        MyBase.New(ParentForm)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region

#Region "Backgroundworker Events"

    Protected Overrides Sub backgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        MyBase.backgroundWorker_DoWork(sender, e)

        Try

            ' Because this call sits inside the Try, an exception thrown here by the base DoWork
            ' is caught and stored in Result rather than escaping the worker.
            MyBase.backgroundWorker_DoWork(sender, e)

            LookupListsService.GetCustomerProductsServicesLocalSettings()

            e.Result = Nothing
        Catch ex As Exception
            e.Result = ex
        End Try

    End Sub

    Protected Overrides Sub backgroundWorker_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        MyBase.backgroundWorker_ProgressChanged(sender, e)

    End Sub

    Protected Overrides Sub backgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

        MyBase.backgroundWorker_RunWorkerCompleted(sender, e)

    End Sub
#End Region

End Class
