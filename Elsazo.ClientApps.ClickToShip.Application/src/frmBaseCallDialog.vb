' Runs work on a background worker while a modal dialog keeps a running log of progress and then
' shows the outcome. Subclasses override the DoWork handler to do the work, and set
' _ProgressStatement before each progress report; each report appends that statement to the log.
' Execute starts the worker, then blocks in ShowDialog until the completion handler or the OK
' button closes the form, and returns the recorded result.
Imports System.ComponentModel
Imports System.Text
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Public Class frmBaseCallDialog

#Region " Variables "

    Private _AutoClose As Boolean = False
    Private _CloseOnFailure As Boolean = False
    Private _ExecutionResult As Boolean = False
    Private _FormTitle As String = String.Empty
    Private _ParentForm As Form = Nothing
    Private _ProgressText As StringBuilder = Nothing
    Private _Error As String = String.Empty

    ''' <summary>
    ''' Set by subclasses before each progress report; the ProgressChanged handler reads it on the
    ''' UI thread.
    ''' </summary>
    Protected _ProgressStatement As String = String.Empty

#End Region

#Region " Constructors "

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Sub New(ByVal ParentForm As Form)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        _ParentForm = ParentForm

        'Add any initialization after the InitializeComponent() call.
        _ProgressText = New StringBuilder

    End Sub

#End Region

#Region " Public "

    Public Function Execute(Optional ByVal AutoClose As Boolean = False, Optional ByVal CloseOnFailure As Boolean = False) As Boolean

        lblTitle.Text = Me.Text

        _AutoClose = AutoClose
        _CloseOnFailure = CloseOnFailure
        ' The buttons and the window's close box stay disabled until the worker completes, so the
        ' dialog cannot be dismissed mid-run.
        btnOK.Enabled = False
        btnReportError.Enabled = False

        ControlBox = False

        bgMain.RunWorkerAsync()

        ShowDialog(_ParentForm)

        Return _ExecutionResult

    End Function

#End Region

#Region " Private "

    Protected Overridable Sub backgroundWorker_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles bgMain.DoWork

    End Sub

    'Called from the actual report worker thread, as this is the method executed on the main thread.
    Protected Overridable Sub backgroundWorker_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles bgMain.ProgressChanged

        _ProgressText.AppendLine(_ProgressStatement)
        txtProgress.Text = _ProgressText.ToString

    End Sub

    Protected Overridable Sub backgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles bgMain.RunWorkerCompleted

        ControlBox = True
        btnOK.Enabled = True

        ' An exception thrown by DoWork takes precedence over the result; a Nothing result with no
        ' error counts as success, and any other value is treated as an Exception below.
        Dim workResult As Object = If(e.Error IsNot Nothing, e.Error, e.Result)
        If workResult Is Nothing Then
            _ExecutionResult = True
        End If

        If _ExecutionResult Then
            pbProgress.Image = My.Resources.Ok_64
            _ProgressText.AppendLine(ResourcesHelper.DoneMessage)
        Else
            pbProgress.Image = My.Resources.ErrorImage_64
            ' On failure the progress log is discarded and replaced by the error message alone.
            _ProgressText = New StringBuilder
            _Error = DirectCast(workResult, Exception).Message
            _ProgressText.AppendLine(_Error)
            btnReportError.Enabled = True
        End If

        txtProgress.Text = _ProgressText.ToString
        ' For example, AutoClose True with success closes at once, while CloseOnFailure False with
        ' a failure waits for OK; closing ends ShowDialog so Execute returns.
        If _AutoClose And _ExecutionResult Then Close()
        If _CloseOnFailure And Not _ExecutionResult Then Close()

    End Sub


    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        Close()

    End Sub

    Private Sub btnReportError_Click(sender As Object, e As EventArgs) Handles btnReportError.Click

        ' Opens the error-logging dialog modally with the error message plus the build version.
        Using frm As New frmLogExceptionCallDialog(Me, (_Error & " Build ver: " & SettingsService.GetSystemVersion))
            frm.Execute(False, False)
        End Using

    End Sub

#End Region

End Class
