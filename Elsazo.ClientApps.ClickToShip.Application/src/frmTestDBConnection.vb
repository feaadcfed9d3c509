''' <summary>
''' Tests the database connection on the base call dialog's background worker. DoWork calls
''' DBSettingsService.TestConnection and copies the returned error codes into a
''' [Lib].FunctionResponse as new ErrorCode objects. If there are any, ConnectionSucceeded becomes
''' False and an exception carrying the ResourcesHelper messages is thrown; the catch stores it in
''' e.Result. Otherwise RunTempQueries runs and e.Result is Nothing. ConnectionSucceeded starts True
''' and only error codes turn it False, so an exception from TestConnection itself leaves it True.
''' The progress and completion overrides only defer to the base.
''' </summary>
Public Class frmTestDBConnection
    Inherits frmBaseCallDialog


    Private _ConnectionSucceeded As Boolean = True
    Public ReadOnly Property ConnectionSucceeded() As Boolean
        Get
            Return _ConnectionSucceeded
        End Get
    End Property

    Public Sub New(ByVal ParentForm As System.Windows.Forms.Form)
        MyBase.new(ParentForm)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Protected Overrides Sub backgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)

        Try
            MyBase.backgroundWorker_DoWork(sender, e)

            Dim FunctionResponse = DBs.Services.DBSettingsService.TestConnection()

            Dim _FunctionResponse As New [Lib].FunctionResponse
            _FunctionResponse.ErrorCodes.AddRange(FunctionResponse.ErrorCodes.ConvertAll(Function(o) New [Lib].ErrorCode(o.Code, o.Arguments)))
            If _FunctionResponse.HasErrors Then
                _ConnectionSucceeded = False
                Throw New Exception(ResourcesHelper.GetErrorMessages(_FunctionResponse.ErrorCodes))
            Else
                DBs.Services.DBSettingsService.RunTempQueries()
            End If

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
