' Loads one table through an import plugin on the base dialog's background worker and makes the
' rows available to the caller after the dialog finishes. The constructor stores the plugin and
' the table name. DoWork makes the plugin call away from the UI thread and replaces the table. It
' returns any exception in e.Result instead of throwing, so the base class's completion handling
' is where success or failure shows up.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports DevExpress.XtraEditors

Public Class frmLoadDataCallDialog
    Inherits frmBaseCallDialog


#Region "[Private] Variables"

    Private _ImportPlugin As [Lib].IImportPlugin = Nothing
    Private _TableName As String = String.Empty
    Private _ImportDataTable As DataTable = Nothing

#End Region


#Region "Properties"


    ''' <summary>
    ''' The constructor sets this to an empty DataTable, so reading it before a load, or after a
    ''' load that threw, gives zero rows rather than Nothing.
    ''' </summary>
    Public ReadOnly Property ImportDataTable As DataTable
        Get
            Return _ImportDataTable
        End Get
    End Property


#End Region

#Region "Constructors"

    Public Sub New(ParentForm As Form, ImportPlugin As Elsazo.ClientApps.ClickToShip.Lib.IImportPlugin, TableName As String)
        MyBase.New(ParentForm)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _ImportPlugin = ImportPlugin
        _TableName = TableName
        _ImportDataTable = New DataTable

    End Sub

#End Region

#Region "Overridden Methods"

    Protected Overrides Sub backgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)

        Try
            MyBase.backgroundWorker_DoWork(sender, e)

            _ImportDataTable = _ImportPlugin.GetDataTable(_TableName, Nothing, Nothing)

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
