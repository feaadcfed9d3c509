' Sets the interface and formatting culture from the stored language before startup continues, and
' handles exceptions that nothing else catches. The handler first offers to report the error
' through a log dialog, passing the full exception text and the build version. It then asks
' whether to quit, and on quitting removes the current user's logged-in record.
Option Explicit On

Imports System.Globalization
Imports System.Threading
Imports Elsazo.ClientApps.ClickToShip
Imports Elsazo.ClickToShip.Utils

Namespace My

    Partial Friend Class MyApplication
        Protected Overrides Function OnStartup(eventArgs As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) _
            As Boolean
            ' Before the first run has written system.settings, the language is English, as for a
            ' file that names none.
            Dim lngCode As String = If(DBs.Services.DBSettingsService.SettingsFileExist(), DBs.Services.DBSettingsService.GetSelectedLanguageCode(), "en")
            SelectedLanguage = New [Lib].Entities.LanguageRecord With {.Code = lngCode}
            ' Both cultures take the same code, so translated text and number and date formats
            ' follow the single selected language.
            Thread.CurrentThread.CurrentUICulture = New CultureInfo(lngCode)
            Thread.CurrentThread.CurrentCulture = New CultureInfo(lngCode)

            ' The cultures are set before the base call so that forms created later in startup
            ' already use them.
            Return MyBase.OnStartup(eventArgs)
        End Function
        Private Sub MyApplication_UnhandledException(sender As Object,
                                                     e As Microsoft.VisualBasic.ApplicationServices.
                                                     UnhandledExceptionEventArgs) _
            Handles Me.UnhandledException
            If MessageBox.Show(ReportUnExpectedErrorConfirmationMessage + ControlChars.CrLf + e.Exception.Message +
                               ControlChars.CrLf + e.Exception.StackTrace, ClickToShipMessage, MessageBoxButtons.OKCancel,
                               MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1) = DialogResult.OK Then
                Using _
                    logDialog As _
                        New frmLogExceptionCallDialog(Nothing,
                                                      (e.Exception.ToString + " build ver: " & [Lib].Services.SettingsService.GetSystemVersion()))
                    logDialog.Execute(False, False)
                End Using
            End If
            ' This question comes whether or not the report was sent.
            If MessageBox.Show(ExitApplicationAfterErrorMessage, ClickToShipMessage, MessageBoxButtons.OKCancel,
                               MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = DialogResult.OK Then
                e.ExitApplication = True
                ' The logged-in record is removed only on exit, so a user who chooses to stay
                ' keeps the session.
                If Not LoggedInUser Is Nothing Then [Lib].Services.LoggedInUsersService.Delete(LoggedInUserRecord.ID)
            Else
                ' False lets the application keep running after the error.
                e.ExitApplication = False
            End If
        End Sub
    End Class

End Namespace
