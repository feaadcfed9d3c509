' Fetches the column list of one table from an import plugin on a background worker. The
' constructor stores the plugin and the table name. DoWork calls GetColumnsList and keeps the
' dictionary it returns, which Columns exposes to the caller once the dialog is done. A failure
' stores the caught exception in e.Result and leaves Columns as it was.
Imports Elsazo.ClientApps.ClickToShip.Lib

Public Class frmColumnsFetcherCallDialog
    Inherits Elsazo.ClientApps.ClickToShip.Application.frmBaseCallDialog

    Private _ImportPlugin As IImportPlugin = Nothing
    Private _TableName As String = String.Empty
    ''' <summary>
    ''' Stays Nothing until GetColumnsList returns, so it should be read through Columns only after
    ''' the worker has finished.
    ''' </summary>
    Private _Columns As Dictionary(Of String, String) = Nothing

    Public ReadOnly Property Columns As Dictionary(Of String, String)
        Get
            Return _Columns
        End Get
    End Property

    Public Sub New(ByVal ParentForm As Form, ByVal ImportPlugin As IImportPlugin, ByVal TableName As String)
        MyBase.New(ParentForm)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        _ImportPlugin = ImportPlugin
        _TableName = TableName
    End Sub

    Protected Overrides Sub backgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)
        Try
            _Columns = _ImportPlugin.GetColumnsList(_TableName)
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
