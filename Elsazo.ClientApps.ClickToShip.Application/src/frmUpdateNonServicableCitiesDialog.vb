' Refreshes the stored non-serviceable cities on the base dialog's background worker. It collects
' the distinct country codes of all accounts, fetches the current list for those countries,
' deletes their stored rows and inserts the fetched ones. Any exception is returned through
' e.Result, while the progress and completion handlers only call the base versions.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Imports System.Data.SqlClient
Imports System.ComponentModel

Public Class frmUpdateNonServicableCitiesDialog
    Inherits Application.frmBaseCallDialog

    Public Sub New(ByVal ParentForm As Form)
        MyBase.new(ParentForm)

        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    Protected Overrides Sub backgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' -- Call the base function first. --
        MyBase.backgroundWorker_DoWork(sender, e)

        Try
            Dim AllAccountRecords = AccountService.GetAllAccountRecords(Nothing)
            ' Distinct means each country is searched and deleted once, however many accounts
            ' share it.
            Dim CountryCodes = (From C In AllAccountRecords Select C.CountryCode).Distinct.ToList
            Dim NonServiceableCitiesRecords = [Lib].NonServiceableCitiesService.SearchNonServicableCitiesCollection(CountryCodes)

            '-- Delete previous list --
            [Lib].NonServiceableCitiesService.Delete(CountryCodes)
            ' An empty search result skips the insert, which leaves those countries with no stored
            ' rows after the delete.
            If NonServiceableCitiesRecords.Count > 0 Then
                [Lib].NonServiceableCitiesService.BulkInsert(NonServiceableCitiesRecords)
            End If

            ' Returning the exception as the result keeps failures out of e.Error for the base
            ' completion handler.
            e.Result = Nothing
        Catch ex As Exception
            e.Result = ex
        End Try
    End Sub

    Protected Overrides Sub backgroundWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        ' -- Call the base function first. --
        MyBase.backgroundWorker_ProgressChanged(sender, e)
    End Sub

    Protected Overrides Sub backgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' -- Call the base function first. --
        MyBase.backgroundWorker_RunWorkerCompleted(sender, e)
    End Sub

End Class
