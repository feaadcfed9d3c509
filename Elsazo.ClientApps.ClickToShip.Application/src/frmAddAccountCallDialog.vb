''' <summary>
''' Registers an account from a dialog by running the service call on the base dialog's background
''' worker. The constructor captures every registration value into fields, and the DoWork override
''' later reads them to call RegisterAccount. The outcome comes back through e.Result: Nothing means
''' success, and an Exception means failure. The progress and completion overrides only defer to the
''' base dialog.
''' </summary>
Public Class frmAddAccountCallDialog
    Inherits Elsazo.ClientApps.ClickToShip.Application.frmBaseCallDialog

    Dim _AccountNumber As String = String.Empty
    Dim _AccountPIN As String = String.Empty
    Dim _Name As String = String.Empty
    Dim _Country As String = String.Empty
    Dim _TaxID As String = String.Empty
    Dim _AccountID As Integer = 0
    Dim _IOSS As String = String.Empty
    Dim _EORI As String = String.Empty

    ''' <summary>
    ''' Each argument is copied into its field here so the background work can use it later without
    ''' touching the form.
    ''' </summary>
    Public Sub New(ByVal ParentForm As System.Windows.Forms.Form, AccountNumber As String, AccountPIN As String, Name As String, Country As String, TaxID As String, AccountID As Integer, IOSS As String, EORI As String)

        MyBase.New(ParentForm)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _AccountNumber = AccountNumber
        _AccountPIN = AccountPIN
        _Name = Name
        _Country = Country
        _TaxID = TaxID
        _AccountID = AccountID
        _IOSS = IOSS
        _EORI = EORI

    End Sub

    Protected Overrides Sub backgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        MyBase.backgroundWorker_DoWork(sender, e)

        Dim FunctionResponse As Elsazo.ClientApps.ClickToShip.Lib.FunctionResponse

        Try

            FunctionResponse = Elsazo.ClientApps.ClickToShip.Lib.Services.AccountService.RegisterAccount(_AccountNumber, _AccountPIN, _Name, _Country, _TaxID, _AccountID, _IOSS, _EORI)

            If FunctionResponse.HasErrors Then

                ' Service error codes become a thrown message, so they reach the same catch path
                ' as any other failure.
                Throw New Exception(ResourcesHelper.GetErrorMessages(FunctionResponse.ErrorCodes))

            End If

            ' Nothing in Result marks a successful registration.
            e.Result = Nothing

        Catch ex As Exception

            ' The exception is stored rather than rethrown, which hands the failure to the
            ' completion handler through the result.
            e.Result = ex

        End Try

    End Sub

    Protected Overrides Sub backgroundWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)

        MyBase.backgroundWorker_ProgressChanged(sender, e)

    End Sub

    Protected Overrides Sub backgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

        ' Completion handling, including reading the result set in DoWork, is left entirely to the
        ' base dialog.
        MyBase.backgroundWorker_RunWorkerCompleted(sender, e)

    End Sub

End Class
