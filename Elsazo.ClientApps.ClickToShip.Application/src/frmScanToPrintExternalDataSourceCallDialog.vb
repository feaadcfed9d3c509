' Fetches rows from an external data source through an import plugin, as the background step of a
' call dialog. The constructor stores the plugin, table name, template condition and value. DoWork
' passes them unchanged to the plugin, and the caller reads the rows through the DataTable
' property once the worker has finished.
Imports Elsazo.ClientApps.ClickToShip.Lib


Public Class frmScanToPrintExternalDataSourceCallDialog
    Inherits Application.frmBaseCallDialog

#Region " Declarations "

    Private _ImportPlugin As IImportPlugin = Nothing
    Private _TableName As String = String.Empty
    Private _Condition As DataEntities.TemplateConditionRecord = Nothing
    Private _Value As String = String.Empty
    Private _DataTable As DataTable = Nothing

#End Region

#Region " Properties "

    ''' <summary>
    ''' Nothing until DoWork succeeds. It stays Nothing if the plugin throws, because the assignment
    ''' then never happens.
    ''' </summary>
    Public ReadOnly Property DataTable() As DataTable
        Get
            Return _DataTable
        End Get
    End Property

#End Region

#Region " Contructors "

    Public Sub New(ByVal ParentForm As Form, ByVal ImportPlugin As IImportPlugin, ByVal TableName As String, ByVal Condition As DataEntities.TemplateConditionRecord, ByVal Value As String)
        MyBase.New(ParentForm)

        '  This call is required by the designer.
        InitializeComponent()

        '  Add any initialization after the InitializeComponent() call.
        _ImportPlugin = ImportPlugin
        _TableName = TableName
        _Condition = Condition
        _Value = Value

    End Sub

#End Region

#Region " Private Methods "

    Protected Overrides Sub backgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)

        Try
            ' Any exception from the plugin is stored in e.Result instead of escaping the worker.
            _DataTable = _ImportPlugin.GetDataTable(_TableName, _Condition, _Value)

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
