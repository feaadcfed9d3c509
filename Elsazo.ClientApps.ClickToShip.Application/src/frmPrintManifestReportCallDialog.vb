' Builds the manifest report for a set of waybills and sends it straight to a printer on the base
' dialog's background worker. Settings are read once in the constructor. They supply the printer
' name, and through the StartPrint handler they also supply the copy count. If the report comes
' back as Nothing, printing is skipped with no error. Any exception is returned in e.Result.
Imports System.Drawing.Printing
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.Helpers.Net
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports Microsoft.VisualBasic.CompilerServices

Public Class frmPrintManifestReportCallDialog
    Inherits frmBaseCallDialog

#Region "[Private] Variables"

    Private _Waybills As List(Of WaybillRecord) = Nothing
    Private _Settings As SystemSettingRecord = Nothing

#End Region


#Region "Constructors"

    Public Sub New(ParentForm As Form, Waybills As List(Of WaybillRecord))
        MyBase.New(ParentForm)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _Waybills = Waybills
        _Settings = SettingsService.GetSettings()
    End Sub

#End Region

#Region "Overridden Methods"

    Protected Overrides Sub backgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)

        Try

            Dim lManifestReport As XtraReport = Nothing

            lManifestReport = WaybillService.GetManifestReport(_Waybills)

            If lManifestReport IsNot Nothing Then
                AddHandler lManifestReport.PrintingSystem.StartPrint, AddressOf ReportOnStartPrint

                ' This PrintDocument is used only to read the system default printer name, which
                ' is the fallback when no manifest printer is configured.
                Dim lPrintDoc As New PrintDocument

                lManifestReport.PrinterName = If(String.IsNullOrEmpty(_Settings.Manifest_Printer),
                    lPrintDoc.PrinterSettings.PrinterName,
                    _Settings.Manifest_Printer)

                lManifestReport.Print()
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

    ''' <summary>
    ''' Runs when printing starts and sets the copy count from the settings loaded in the
    ''' constructor. The value is converted to Short because PrinterSettings.Copies has that type.
    ''' </summary>
    Private Sub ReportOnStartPrint(sender As Object, e As PrintDocumentEventArgs)
        e.PrintDocument.PrinterSettings.Copies = CType(_Settings.Manifest_Copies, Short)
    End Sub

#End Region

End Class
