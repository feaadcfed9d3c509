' Fills the system information form on load with fixed build and database version text, the
' database server location, registration settings and the application path, and closes the form
' when Cancel is clicked.
Imports System.Data.Common


Imports VB = Microsoft.VisualBasic

Imports [Lib] = Elsazo.ClientApps.ClickToShip.Lib
Imports DBs = Elsazo.ClientApps.ClicktoShip.DBs

Public Class frmSystemInformation

    Private Sub frmSystemInformation_Load(sender As Object, e As EventArgs) Handles Me.Load


        txtSerialbuildNumber.Text = CStr(6048)
        txtDatabaseServer.Text = DBs.Services.DBSettingsService.GetDBConnectionInformation.Location
        txtDatabaseVersion.Text = CStr(6048)
        ' Settings are fetched once and shared by the five registration fields below.
        Dim objSettings = [Lib].Services.SettingsService.GetSettings
        txtAccountNumber.Text = objSettings.Customer_AcctNo
        txtRegistrationCountry.Text = objSettings.Country_Code
        txtOfficeCode.Text = objSettings.Station_ID
        ' A missing registration date or ID is shown as empty text rather than left unset.
        txtRegistrationDate.Text = IIf(objSettings.Registration_Date Is Nothing, String.Empty, objSettings.Registration_Date.ToString)
        txtRegistrationID.Text = IIf(objSettings.Registration_GUID Is Nothing, String.Empty, objSettings.Registration_GUID.ToString)
        ' Shows the folder above the install folder by cutting at the last directory separator, so
        ' "C:\App\bin" becomes "C:\App".
        txtSystemPath.Text = My.Application.Info.DirectoryPath.Substring(0, IIf(My.Application.Info.DirectoryPath = "" And False, 0, My.Application.Info.DirectoryPath.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1) - 1)

    End Sub

    ''' <summary>
    ''' Closing is all Cancel does, since the form only displays values and saves nothing.
    ''' </summary>
    Private Sub bbiCancel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCancel.ItemClick

        Me.Close()

    End Sub

End Class
