' Rebuilds the Type 1 city corrections from the city variations on a background worker. DoWork
' reads the variations page by page and turns each one into a CityCorrection with Type 1. It then
' asks the service to delete corrections matching Type 1 and bulk-inserts the new list. Exceptions
' are stored in e.Result.
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.Lib.Framework

Public Class frmRefreshCitiesCorrections
    Inherits Elsazo.ClientApps.ClickToShip.Application.frmBaseCallDialog

    Public Sub New(ByVal ParentForm As Form)
        MyBase.New(ParentForm)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overrides Sub backgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)
        Try
            Dim PageSize As Integer = 1000
            ' "/" yields a Double, so Ceiling rounds up and a partial last page is still read. For
            ' example, 2,500 variations at 1,000 per page gives Ceiling(2.5) = 3 pages, at offsets
            ' 0, 1000 and 2000; a count of zero gives no pages.
            Dim PagesCount As Integer = CInt(Math.Ceiling(CityCorrectionService.GetCitiesVariationsCount() / PageSize))
            Dim CityCorrections As New List(Of CityCorrection)
            For PageIndex As Integer = 0 To PagesCount - 1
                Dim CitiesVariations As List(Of CityVariation) = CityCorrectionService.GetCitiesVariations(PageIndex * PageSize, PageSize)
                ' A Nothing or empty page is skipped instead of failing.
                If CitiesVariations IsNot Nothing AndAlso CitiesVariations.Count > 0 Then
                    CityCorrections.AddRange(CitiesVariations.ConvertAll(Of CityCorrection)(Function(o As CityVariation) New CityCorrection With {.CountryCode = o.CountryCode, .InvalidCityName = o.InvalidCityName, .ValidCityName = o.ValidCityName, .Type = 1}))
                End If
            Next
            ' The delete comes after every page is read, so a failure while reading leaves
            ' existing corrections in place. With no variations found, the delete still runs and
            ' nothing is inserted.
            CityCorrectionService.Delete(New SearchOptions("Type", 1))
            If CityCorrections.Count > 0 Then
                CityCorrectionService.BulkInsert(CityCorrections)
            End If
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
