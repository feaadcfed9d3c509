' Updates currency rates for a given date through LookupListsService on a background worker. The
' constructor stores the date and an optional list of currency codes, and DoWork passes both to
' UpdateCurrencyRates. Success leaves e.Result as Nothing, and a failure stores the caught
' exception there.
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities

Public Class frmUpdateCurrenciesRatesCallDialog
    Inherits Elsazo.ClientApps.ClickToShip.Application.frmBaseCallDialog

    Private _UpdateDate As DateTime = DateTime.UtcNow
    ''' <summary>
    ''' Nothing when the optional constructor argument is left out. It is passed on unchanged, so
    ''' UpdateCurrencyRates decides how Nothing is treated.
    ''' </summary>
    Private _CurrenciesCodes As List(Of String) = Nothing

    Public Sub New(ByVal ParentForm As Form, ByVal UpdateDate As DateTime, Optional ByVal CurrenciesCodes As List(Of String) = Nothing)
        MyBase.New(ParentForm)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        _UpdateDate = UpdateDate
        _CurrenciesCodes = CurrenciesCodes
    End Sub

    Protected Overrides Sub backgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)
        Try
            LookupListsService.UpdateCurrencyRates(_UpdateDate, _CurrenciesCodes)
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
