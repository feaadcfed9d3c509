' Shows a modal progress window while a background worker runs, displaying only the latest
' progress statement rather than a log. Subclasses override the DoWork handler and set
' _ProgressStatement before each progress report. Execute loads a localized starting text, starts
' the worker and blocks in ShowDialog until the form closes, then returns whether the work
' succeeded.
Imports System.ComponentModel
Imports System.Text
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Public Class frmBaseProgress

#Region " Variables "

    Private _AutoClose As Boolean = False
    Private _ExecutionResult As Boolean = False
    Private _FormTitle As String = String.Empty
    Private _ParentForm As Form = Nothing
    Private _Error As String = String.Empty

    Protected _ProgressStatement As String = String.Empty
    ''' <summary>
    ''' Filled by Execute from the form's "ProgressText" resource for subclasses to use.
    ''' </summary>
    Protected _ProgressText As String = String.Empty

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

    End Sub

#End Region

#Region " Public "

    Public Function Execute(Optional ByVal AutoClose As Boolean = False) As Boolean

        ' The resource manager is built from the runtime type, so the string comes from the
        ' derived form's resources.
        Dim resources As New ComponentResourceManager(Me.GetType)
        _ProgressText = resources.GetString("ProgressText")

        lblTitle.Text = Me.Text

        btnOK.Enabled = False
        btnReportError.Enabled = False

        ControlBox = False
        _AutoClose = AutoClose
        bgMain.RunWorkerAsync()

        ShowDialog(_ParentForm)

        Return _ExecutionResult

    End Function

#End Region

#Region " Private "

    Protected Overridable Sub backgroundWorker_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles bgMain.DoWork

    End Sub

    Protected Overridable Sub backgroundWorker_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles bgMain.ProgressChanged

        ' Each report replaces the shown text instead of appending to a log.
        txtProgress.Text = _ProgressStatement

    End Sub

    Protected Overridable Sub backgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles bgMain.RunWorkerCompleted

        ControlBox = True
        btnOK.Enabled = True

        ' Success depends only on e.Result: Nothing means success, and any other value is cast to
        ' Exception for its message.
        If e.Result Is Nothing Then _ExecutionResult = True

        If _ExecutionResult Then
            pbProgress.Image = My.Resources.Ok_Red
            _ProgressStatement = ResourcesHelper.DoneMessage
        Else
            pbProgress.Image = My.Resources.ErrorImage_64
            _Error = DirectCast(e.Result, Exception).Message
            _ProgressStatement = _Error
            btnReportError.Enabled = True
        End If
        txtProgress.Text = _ProgressStatement

        ' There is no close-on-failure option here; a failed run waits for the OK button.
        If _AutoClose And _ExecutionResult Then Close()

    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        Close()

    End Sub

    Private Sub btnReportError_Click(sender As Object, e As EventArgs) Handles btnReportError.Click

        Using frm As New frmLogExceptionCallDialog(Me, (_Error & " Build ver: " & SettingsService.GetSystemVersion))
            frm.Execute(False, False)
        End Using

    End Sub

#End Region

End Class
