' Retrieves news records on a background worker and exposes them through a read-only property.
' DoWork stores the list returned by NewsService in a field. The caller reads NewsRecords after
' the worker has completed.
Imports System.ComponentModel
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Public Class frmGetNews
    Inherits frmBaseCallDialog

#Region "Declarations"

    Private _NewsRecords As List(Of NewsRecord) = Nothing

#End Region

#Region "Properties"
    ''' <summary>
    ''' Nothing until DoWork succeeds. If GetNews throws, the assignment never happens, so the
    ''' property stays Nothing and Result holds the exception.
    ''' </summary>
    Public ReadOnly Property NewsRecords As List(Of NewsRecord)
        Get
            Return _NewsRecords
        End Get

    End Property
#End Region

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

            MyBase.backgroundWorker_DoWork(sender, e)


            ' Written on the worker thread, so reading the property before completion may still
            ' see Nothing.
            _NewsRecords = NewsService.GetNews()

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
