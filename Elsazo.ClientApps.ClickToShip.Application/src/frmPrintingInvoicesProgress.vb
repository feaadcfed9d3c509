' Prints the commercial invoice for each waybill in a list. When a waybill has no invoice yet and
' the settings and product data call for one, a default invoice is created first. DoWork walks the
' waybills on the worker and reports progress once per waybill, so ProgressChanged steps the bar.
' PrintInvoice builds, prints and disposes each report. The first exception stops the loop and is
' returned in e.Result.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI

Public Class frmPrintingInvoicesProgress
    Inherits frmBaseProgress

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

        pbMain.Maximum = _Waybills.Count
        pbMain.Step = 1

    End Sub

#End Region

#Region "Overridden Methods"

    Protected Overrides Sub backgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)

        ' This is loaded outside the Try block, so an exception here is not turned into e.Result.
        ' PrintInvoice reads this shared field for the printer name.
        _Settings = SettingsService.GetSettings()

        Try

            For Each lWaybill In _Waybills

                _ProgressStatement = String.Format(_ProgressText, lWaybill.Waybill_No)

                bgMain.ReportProgress(0, lWaybill.Waybill_No)

                Dim lInvoiceItemRecords As List(Of CommInvoiceItemRecord) = Nothing
                Dim lInvoiceRecord As CommInvoiceRecord = Nothing

                ' A return value of Nothing means the waybill has no invoice yet, which sends it
                ' into the auto-generate branch below.
                lInvoiceRecord = CommercialInvoiceService.GetByWaybillIDCommInvoiceRecord(lWaybill.ID.ToString, lInvoiceItemRecords)

                If lInvoiceRecord Is Nothing Then

                    Dim lIsDutiableAccountCode As Boolean = False
                    Dim lIsAlwaysGenerateAutoInvoice As Boolean = False
                    Dim lIsGenerateAutoInvoiceForDOM As Boolean = False

                    ' A waybill is treated as dutiable only when all of these hold:
                    ' auto-generation is on, the waybill has both a destination code and a
                    ' product, and the product record is found. If a company product type record
                    ' exists, its flag is used in place of the product's own flag.
                    If _Settings.AutoGenerateCommercialInvoice Then

                        ' Checking if anything product should be a auto-generated invoices
                        Dim lProductRecord = LookupListsService.GetByProductCodeProductRecord(lWaybill.Product)

                        If Not String.IsNullOrEmpty(lWaybill.Dest_Code) AndAlso
                            Not String.IsNullOrEmpty(lWaybill.Product) AndAlso
                            lProductRecord IsNot Nothing Then

                            Dim lCompanyProductTypeRecord = LookupListsService.GetCompanyProductTypeRecord(lWaybill.Dest_Code, lWaybill.Product_Group, lWaybill.Product)

                            ' For example, if the company product type is not dutiable but the
                            ' product is, the waybill is treated as not dutiable.
                            If lCompanyProductTypeRecord IsNot Nothing Then
                                If lCompanyProductTypeRecord.Dutiable Then
                                    lIsDutiableAccountCode = True
                                End If
                            Else
                                If lProductRecord.Dutiable Then
                                    lIsDutiableAccountCode = True
                                End If
                            End If

                        End If

                    End If

                    If lIsDutiableAccountCode Then
                        lIsAlwaysGenerateAutoInvoice = True
                    End If

                    ' A DOM waybill gets an invoice whenever this setting is on, regardless of the
                    ' main auto-generate setting and the dutiable check.
                    If _Settings.AutoGenerateCommercialInvoiceForDOM AndAlso lWaybill.Product_Group = "DOM" Then
                        lIsGenerateAutoInvoiceForDOM = True
                    End If

                    ' If neither condition holds, nothing is printed, but the waybill has still
                    ' used up one progress step.
                    If lIsAlwaysGenerateAutoInvoice OrElse lIsGenerateAutoInvoiceForDOM Then

                        ' Need to add a Commercial invoice record
                        CommercialInvoiceService.SaveDefaultCommercialInvoice(lWaybill)

                        ' The invoice is read again after saving so that PrintInvoice gets the
                        ' stored record and its items.
                        lInvoiceRecord = CommercialInvoiceService.GetByWaybillIDCommInvoiceRecord(lWaybill.ID.ToString, lInvoiceItemRecords)

                        PrintInvoice(lInvoiceRecord, lInvoiceItemRecords)

                    End If

                Else

                    PrintInvoice(lInvoiceRecord, lInvoiceItemRecords)

                End If

            Next

            e.Result = Nothing

        Catch ex As Exception
            e.Result = ex
        End Try

    End Sub

    Protected Overrides Sub backgroundWorker_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs)
        MyBase.backgroundWorker_ProgressChanged(sender, e)

        pbMain.PerformStep()

    End Sub

    Protected Overrides Sub backgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        MyBase.backgroundWorker_RunWorkerCompleted(sender, e)

    End Sub


    Private Sub PrintInvoice(InvoiceRecord As CommInvoiceRecord, InvoiceItemRecords As List(Of CommInvoiceItemRecord))
        Dim lCommInvoiceReport As DevExpress.XtraReports.UI.XtraReport = Nothing

        lCommInvoiceReport = WaybillService.GetCommInvoiceReport(InvoiceRecord, InvoiceItemRecords)

        ' Invoices are sent to the printer configured for manifests.
        lCommInvoiceReport.PrinterName = _Settings.Manifest_Printer

        AddHandler lCommInvoiceReport.PrintingSystem.StartPrint, AddressOf ReportOnStartPrint

        ' The Finally block unhooks the handler and disposes the report even if Print throws.
        ' After that, the exception reaches DoWork's Catch.
        Try
            lCommInvoiceReport.Print()
        Finally
            RemoveHandler lCommInvoiceReport.PrintingSystem.StartPrint, AddressOf ReportOnStartPrint
            lCommInvoiceReport.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Settings are read again each time printing starts, rather than taken from _Settings, so the
    ''' copy count matches the stored value at that moment.
    ''' </summary>
    Private Sub ReportOnStartPrint(sender As Object, e As PrintDocumentEventArgs)
        Dim lSettings = SettingsService.GetSettings()

        e.PrintDocument.PrinterSettings.Copies = CType(lSettings.CommercialInvoice_Copies, Short)
    End Sub

#End Region

End Class
