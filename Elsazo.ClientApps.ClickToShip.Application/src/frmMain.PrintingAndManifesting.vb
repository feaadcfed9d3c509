' Prints or previews waybills for the shipment rows selected in a grid, and manifests pending
' shipments, as part of the main ribbon form. PrintOrPreviewShipmentWaybill stores the selected
' records in _PrintedWaybills and raises _InvokeEndPrinting while printing the last one.
' ReportOnStartPrint hooks PrintDocument_EndPrint, which uses those two fields to mark the batch
' as printed, save it, optionally auto-manifest it and refresh the pending list. ManifestShipments
' turns the grid selection and the user's answers into a list of eligible waybills for
' RunManifesting. RunManifesting validates short codes, runs the manifesting dialog, refreshes the
' lists, offers the manifest report and, for file manifests, an email with the file attached. The
' ribbon button handlers at the end hand off to shipment methods on the same form.
#Region "Imports directives"

Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Entities
Imports Elsazo.ClientApps.ClickToShip.Lib.EnumObjects
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Application.BusinessViews
Imports Elsazo.ClientApps.ClickToShip.Application.PresentationEntities

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Imports DevExpress.XtraBars
Imports DevExpress.Utils

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid

Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraLayout.Customization

Imports DevExpress.XtraReports.UI

Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks

#End Region

Partial Public Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Private members"

#End Region

#Region "Tab: Shipments --> Group: Shipment Entry"

    ''' <summary>
    ''' Takes the selected rows from View, or from CardView when View is Nothing, and stores them in
    ''' _PrintedWaybills; an empty selection returns with the field unchanged. With Print False all
    ''' records go into one preview report; with Print True each waybill prints on its own, followed
    ''' by its optional commercial invoice and item report.
    ''' </summary>
    Private Sub PrintOrPreviewShipmentWaybill(View As GridView, CardView As DevExpress.XtraGrid.Views.Layout.LayoutView, Optional ByVal Print As Boolean = False)

        ' Settings are read once per call and supply the printer names and feature switches for
        ' the whole loop.
        Dim AppSettings As SystemSettingRecord = SettingsService.GetSettings()
        Dim CurrentShipment As WaybillRecord

        Dim selRows As Integer()

        If View IsNot Nothing Then

            selRows = View.GetSelectedRows

            If (selRows.Length = 0) Then Exit Sub

            Dim selectedObjs As New List(Of WaybillRecordView)

            For Each selRow As Integer In selRows
                ' GetSelectedRows returns row handles; GetRow turns each handle into the bound row
                ' object.
                selectedObjs.Add(View.GetRow(selRow))
            Next

            ' Converted with Helpers.ConvertToWaybillRecord so the print, save and manifest steps
            ' all work on WaybillRecord; this shared field is what PrintDocument_EndPrint reads
            ' after the last print job.
            _PrintedWaybills = selectedObjs.ConvertAll(AddressOf Helpers.ConvertToWaybillRecord)

        Else

            selRows = CardView.GetSelectedRows

            If (selRows.Length = 0) Then Exit Sub

            Dim selectedObjs As New List(Of WaybillRecordView)

            For Each selRow As Integer In selRows
                selectedObjs.Add(CardView.GetRow(selRow))
            Next

            _PrintedWaybills = selectedObjs.ConvertAll(AddressOf Helpers.ConvertToWaybillRecord)

        End If

        If Print Then

            ' The prompt is asked once for the whole batch, and answering No prints nothing at
            ' all.
            If AppSettings.Print_Prompt Then

                If MessageBox.Show(ResourcesHelper.LabelPrintingConfirmationMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

            End If


            For Each CurrentShipment In _PrintedWaybills

                Dim rpt As XtraReport = WaybillService.GetWaybillReport(CurrentShipment)
                rpt.PrinterName = AppSettings.Waybill_Printer

                ' The flag is raised only for the record whose ID equals the last record's ID, so
                ' PrintDocument_EndPrint does its batch work once, at the end. For example, with
                ' IDs 10, 11 and 12 it is set while printing 12.
                If CurrentShipment.ID = _PrintedWaybills.Last.ID Then
                    _InvokeEndPrinting = True
                End If



                ' StartPrint exposes the underlying PrintDocument, which ReportOnStartPrint uses
                ' to hook EndPrint for this waybill's print job.
                AddHandler rpt.PrintingSystem.StartPrint, AddressOf ReportOnStartPrint
                rpt.Print()

                ' The commercial invoice goes to Manifest_Printer, and
                ' CommercialInvoiceReportOnStartPrint sets its copy count.
                If AppSettings.AlwaysPrintCommInvoice Then

                    ' The commercial invoice is printed only if the commercial invoice exists

                    Dim CommInvoice As CommInvoiceRecord = Nothing
                    Dim CommInvoiceItems As List(Of CommInvoiceItemRecord) = Nothing

                    ' Looks up the invoice stored for this waybill ID; CommInvoiceItems is passed
                    ' along with it and later handed to the report builder.
                    CommInvoice = CommercialInvoiceService.GetByWaybillIDCommInvoiceRecord(CurrentShipment.ID, CommInvoiceItems)

                    If CommInvoice IsNot Nothing Then

                        Dim rptInvoice As XtraReport = WaybillService.GetCommInvoiceReport(CommInvoice, CommInvoiceItems)
                        rptInvoice.PrinterName = AppSettings.Manifest_Printer
                        AddHandler rptInvoice.PrintingSystem.StartPrint, AddressOf CommercialInvoiceReportOnStartPrint
                        rptInvoice.Print()

                    Else

                        ' With no stored invoice, a default one is created only when the dutiable
                        ' check passes under AutoGenerateCommercialInvoice, or when
                        ' AutoGenerateCommercialInvoiceForDOM is on and Product_Group is "DOM".
                        Dim CanGenerateDefaultCommercialInvoice As Boolean = False
                        Dim CanGenerateDomesticInvoice As Boolean = False

                        If AppSettings.AutoGenerateCommercialInvoice Then

                            Dim ProductRecord As ProductRecord

                            ProductRecord = LookupListsService.GetByProductCodeProductRecord(CurrentShipment.Product)

                            Dim CanPopulateItems As Boolean = False

                            ' Without a destination code, a product code or a matching product
                            ' record, the dutiable check is never made and stays False.
                            If (Not String.IsNullOrEmpty(CurrentShipment.Dest_Code)) AndAlso (Not String.IsNullOrEmpty(CurrentShipment.Product)) AndAlso (ProductRecord IsNot Nothing) Then

                                Dim CompanyProductType As CompanyProductTypeRecord
                                CompanyProductType = LookupListsService.GetCompanyProductTypeRecord(CurrentShipment.Dest_Code, CurrentShipment.Product_Group, CurrentShipment.Product)

                                ' A dutiable company product type decides first; otherwise the
                                ' product's own Dutiable flag decides. For example, a company type
                                ' with Dutiable False and a product with Dutiable True still gives
                                ' True.
                                If CompanyProductType IsNot Nothing AndAlso CompanyProductType.Dutiable Then

                                    CanPopulateItems = True

                                ElseIf ProductRecord.Dutiable Then

                                    CanPopulateItems = True

                                End If

                            End If

                            If CanPopulateItems Then CanGenerateDefaultCommercialInvoice = True

                        End If

                        If AppSettings.AutoGenerateCommercialInvoiceForDOM AndAlso CurrentShipment.Product_Group = "DOM" Then

                            CanGenerateDomesticInvoice = True

                        End If

                        If CanGenerateDefaultCommercialInvoice OrElse CanGenerateDomesticInvoice Then

                            ' The default invoice is saved and then read back, so the report is
                            ' built from the stored invoice and its items.
                            CommercialInvoiceService.SaveDefaultCommercialInvoice(CurrentShipment)
                            CommInvoice = CommercialInvoiceService.GetByWaybillIDCommInvoiceRecord(CurrentShipment.ID, CommInvoiceItems)

                            Dim rptInvoice As XtraReport = WaybillService.GetCommInvoiceReport(CommInvoice, CommInvoiceItems)
                            rptInvoice.PrinterName = AppSettings.Manifest_Printer
                            AddHandler rptInvoice.PrintingSystem.StartPrint, AddressOf CommercialInvoiceReportOnStartPrint
                            rptInvoice.Print()

                        End If

                    End If

                End If

                ' Item printing is separate from the invoice switches and goes to ItemPrinter;
                ' nothing prints when GetItemReport returns Nothing.
                If AppSettings.EnableItemPrinting Then

                    Dim rptItems As XtraReport = WaybillService.GetItemReport(CurrentShipment)

                    If rptItems IsNot Nothing Then
                        rptItems.PrinterName = SettingsService.GetSettings().ItemPrinter
                        rptItems.Print()
                    End If

                End If

            Next

        Else

            ' Preview builds a single report from the whole list and hooks no EndPrint, so a
            ' preview never marks records as printed or starts manifesting.
            Dim rpt As XtraReport = WaybillService.GetWaybillReport(_PrintedWaybills)

            If rpt IsNot Nothing Then
                rpt.PrinterName = AppSettings.Waybill_Printer
                rpt.ShowPreviewDialog()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs at the start of every commercial invoice print job and sets its copy count from
    ''' CommercialInvoice_Copies.
    ''' </summary>
    Private Sub CommercialInvoiceReportOnStartPrint(sender As Object, e As PrintDocumentEventArgs)

        e.PrintDocument.PrinterSettings.Copies = SettingsService.GetSettings.CommercialInvoice_Copies

    End Sub

    ''' <summary>
    ''' Attaches PrintDocument_EndPrint to the print document of each waybill report, so that
    ''' handler runs when each waybill print job ends.
    ''' </summary>
    Private Sub ReportOnStartPrint(sender As Object, e As PrintDocumentEventArgs)

        AddHandler e.PrintDocument.EndPrint, AddressOf PrintDocument_EndPrint

    End Sub

    ''' <summary>
    ''' Acts only while _InvokeEndPrinting is True. Every record in _PrintedWaybills is set to
    ''' Printed and saved, auto-manifesting runs when it is enabled, and the pending grid is
    ''' refreshed. The flag is then cleared, so later EndPrint events do nothing until the flag is
    ''' raised again.
    ''' </summary>
    Private Sub PrintDocument_EndPrint(sender As Object, e As Printing.PrintEventArgs)

        If _InvokeEndPrinting Then

            If _PrintedWaybills IsNot Nothing Then

                Dim Waybills As New List(Of WaybillRecord)
                ' A new list holds the same records, so the save loop and the manifesting dialog
                ' work on this batch even if _PrintedWaybills is replaced.
                Waybills.AddRange(_PrintedWaybills)

                For Each CurrentRecord As WaybillRecord In Waybills

                    CurrentRecord.PrintedFlag = Enums.PrintedFlag.Printed
                    WaybillService.SaveWaybillRecord(CurrentRecord, False, False, False, False)

                Next

                If SettingsService.GetSettings.EnableAutoManifestingAfterPrinting Then

                    ' The manifesting dialog receives the printed batch, not a file manifest
                    ' (False and an empty file name).
                    Using OpenDialog As New frmManifestingCallDialog(Me, Waybills, False, String.Empty)
                        OpenDialog.Execute(True, True)
                    End Using

                End If

                FillPendingShipments()

            End If

            _InvokeEndPrinting = False

        End If

    End Sub

    ''' <summary>
    ''' Chooses what to manifest. When none or all of the rows are selected, one confirmation covers
    ''' every row. A partial selection asks Yes for the selection, No for every row with a second
    ''' confirmation, or Cancel for nothing. An empty grid only shows a message.
    ''' </summary>
    Private Sub ManifestShipments(Optional ManifestToFile As Boolean = False, Optional FileName As String = "")

        Dim selRows As Integer()
        selRows = grdvShipmentEntry.GetSelectedRows()

        ' RowCount, the number of rows in the grid, is treated as the number of unmanifested
        ' shipments in the confirmation text.
        Dim iUnManifested As Integer = grdvShipmentEntry.RowCount
        Dim iSelected As Integer = selRows.Count

        ' With 5 rows, selecting 0 or 5 takes this branch, selecting 2 takes the ElseIf branch,
        ' and an empty grid takes the Else branch.
        If ((iSelected = iUnManifested) And (iUnManifested > 0)) Or ((iSelected = 0) And (iUnManifested > 0)) Then

            If MessageBox.Show(String.Format(ResourcesHelper.EODManifestConfirmationMessage, iUnManifested), ResourcesHelper.ClickToShipMessage, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.OK Then

                If selRows.Count = 0 Then

                    Dim _WaybillsToManifest As New List(Of WaybillRecord)
                    ' SelectAll changes the visible grid selection, so that GetSelectedRows then
                    ' returns a handle for every row.
                    grdvShipmentEntry.SelectAll()
                    _WaybillsToManifest = New List(Of WaybillRecord)

                    selRows = grdvShipmentEntry.GetSelectedRows

                    Dim selectedObjs As New List(Of WaybillRecordView)

                    Dim nErrorsCount As Int32 = 0

                    For Each selRow As Integer In selRows

                        Dim _WaybillToManifest As WaybillRecord = grdvShipmentEntry.GetRow(selRow)

                        ' Rows with a status below ValidButPending are counted as errors and left
                        ' out. With 5 rows of which 2 are New, 3 are manifested and the message
                        ' reports 2.
                        If (_WaybillToManifest.Shpt_Status < Enums.WaybillStatus.ValidButPending) Then
                            nErrorsCount += 1
                        Else
                            selectedObjs.Add(_WaybillToManifest)
                        End If

                    Next

                    If selectedObjs.Count > 0 Then

                        _WaybillsToManifest = selectedObjs.ConvertAll(AddressOf Helpers.ConvertToWaybillRecord)

                        ' This message only informs the user; manifesting of the valid rows goes
                        ' ahead.
                        If nErrorsCount > 0 Then MessageBox.Show(String.Format(ResourcesHelper.NShipmentsWillNotBeManifestedMessage, nErrorsCount), ResourcesHelper.ClickToShipMessage, MessageBoxButtons.OK, MessageBoxIcon.Information)

                        RunManifesting(_WaybillsToManifest, ManifestToFile, FileName)

                        Exit Sub

                    Else

                        ' Shown when no row passed the status check, so RunManifesting is never
                        ' called.
                        MessageBox.Show(ResourcesHelper.CannotManifestShipmentsWithErrorsMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Exit Sub

                    End If


                Else

                    Dim _WaybillsToManifest As New List(Of WaybillRecord)
                    Dim _WaybillToManifest As WaybillRecord
                    Dim selectedObjs As New List(Of WaybillRecordView)
                    Dim nErrorsCount As Integer = 0
                    ' All rows were already selected here, so the current selection is used as it
                    ' is.
                    For Each selRow As Integer In selRows


                        _WaybillToManifest = grdvShipmentEntry.GetRow(selRow)

                        If _WaybillToManifest.Shpt_Status >= Enums.WaybillStatus.ValidButPending Then
                            selectedObjs.Add(_WaybillToManifest)
                        Else
                            nErrorsCount += 1
                        End If


                    Next

                    _WaybillsToManifest = selectedObjs.ConvertAll(AddressOf Helpers.ConvertToWaybillRecord)

                    If selectedObjs.Count > 0 Then

                        _WaybillsToManifest = selectedObjs.ConvertAll(AddressOf Helpers.ConvertToWaybillRecord)

                        If nErrorsCount > 0 Then MessageBox.Show(String.Format(ResourcesHelper.NShipmentsWillNotBeManifestedMessage, nErrorsCount), ResourcesHelper.ClickToShipMessage, MessageBoxButtons.OK, MessageBoxIcon.Information)

                        RunManifesting(_WaybillsToManifest, ManifestToFile, FileName)

                        Exit Sub

                    Else

                        MessageBox.Show(ResourcesHelper.CannotManifestShipmentsWithErrorsMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Exit Sub
                    End If

                End If


            End If


        ElseIf iSelected < iUnManifested And iSelected > 0 Then

            ' Yes manifests only the selected rows, No offers to manifest every row, and Cancel
            ' falls through and does nothing.
            Dim dr As DialogResult = MessageBox.Show(ResourcesHelper.ManifestSelectedShipmentsConfirmationMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            If dr = System.Windows.Forms.DialogResult.No Then

                If MessageBox.Show(String.Format(ResourcesHelper.EODManifestConfirmationMessage, iUnManifested), ResourcesHelper.ClickToShipMessage, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.OK Then

                    Dim _WaybillsToManifest As New List(Of WaybillRecord)
                    ' As in the no-selection case, every row is selected so that all handles can
                    ' be collected.
                    grdvShipmentEntry.SelectAll()
                    _WaybillsToManifest = New List(Of WaybillRecord)

                    selRows = grdvShipmentEntry.GetSelectedRows

                    Dim selectedObjs As New List(Of WaybillRecordView)
                    Dim _WaybillToManifest As WaybillRecord

                    Dim nErrorsCount As Int32 = 0

                    For Each selRow As Integer In selRows

                        _WaybillToManifest = grdvShipmentEntry.GetRow(selRow)

                        If _WaybillToManifest.Shpt_Status >= Enums.WaybillStatus.ValidButPending Then
                            selectedObjs.Add(_WaybillToManifest)
                        Else
                            nErrorsCount += 1
                        End If

                    Next

                    _WaybillsToManifest = selectedObjs.ConvertAll(AddressOf Helpers.ConvertToWaybillRecord)

                    If selectedObjs.Count > 0 Then

                        _WaybillsToManifest = selectedObjs.ConvertAll(AddressOf Helpers.ConvertToWaybillRecord)

                        If nErrorsCount > 0 Then MessageBox.Show(String.Format(ResourcesHelper.NShipmentsWillNotBeManifestedMessage, nErrorsCount), ResourcesHelper.ClickToShipMessage, MessageBoxButtons.OK, MessageBoxIcon.Information)

                        RunManifesting(_WaybillsToManifest, ManifestToFile, FileName)

                        Exit Sub

                    Else

                        MessageBox.Show(ResourcesHelper.CannotManifestShipmentsWithErrorsMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Exit Sub

                    End If

                End If


            ElseIf dr = System.Windows.Forms.DialogResult.Yes Then

                ' The confirmation count here is the number of selected rows, not RowCount.
                If MessageBox.Show(String.Format(ResourcesHelper.EODManifestConfirmationMessage, selRows.Count), ResourcesHelper.ClickToShipMessage, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.OK Then

                    Dim _WaybillsToManifest As New List(Of WaybillRecord)
                    Dim _WaybillToManifest As WaybillRecord
                    Dim selectedObjs As New List(Of WaybillRecordView)
                    Dim nErrorsCount As Integer = 0
                    For Each selRow As Integer In selRows


                        _WaybillToManifest = grdvShipmentEntry.GetRow(selRow)

                        If _WaybillToManifest.Shpt_Status >= Enums.WaybillStatus.ValidButPending Then
                            selectedObjs.Add(_WaybillToManifest)
                        Else
                            nErrorsCount += 1
                        End If

                    Next

                    If selectedObjs.Count > 0 Then

                        _WaybillsToManifest = selectedObjs.ConvertAll(AddressOf Helpers.ConvertToWaybillRecord)

                        If nErrorsCount > 0 Then MessageBox.Show(String.Format(ResourcesHelper.NShipmentsWillNotBeManifestedMessage, nErrorsCount), ResourcesHelper.ClickToShipMessage, MessageBoxButtons.OK, MessageBoxIcon.Information)

                        RunManifesting(_WaybillsToManifest, ManifestToFile, FileName)

                        Exit Sub

                    Else

                        MessageBox.Show(ResourcesHelper.CannotManifestShipmentsWithErrorsMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Exit Sub
                    End If

                End If


            End If

        Else

            ' Reached only when the grid has no rows.
            MessageBox.Show("There are no unmanifested shipments.", "ClickToShip", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' Checks each waybill that has no validation error and whose recipient country resolves to one
    ''' with short codes both enabled and enforced. If its ShortCode is missing, the waybill is set
    ''' back to New, given the "!!ShortCodeValidationFailed" marker in Validation_Error and saved.
    ''' Waybills that already have an error are not checked.
    ''' </summary>
    Private Sub ValidateShortCodesForManifesting(waybills As List(Of WaybillRecord))

        For Each waybill As WaybillRecord In waybills
            If String.IsNullOrEmpty(waybill.Validation_Error) Then
                Dim country As CountryRecord = Nothing

                If Not String.IsNullOrEmpty(waybill.Rcpt_Country) Then
                    country = AddressService.ResolveCountry(waybill.Rcpt_Country)
                End If

                If country IsNot Nothing AndAlso country.ShortCodeEnabled AndAlso country.ShortCodeEnforced Then
                    ' A Nothing ShortCode becomes empty, and the value is trimmed, so
                    ' whitespace-only codes count as missing.
                    If String.IsNullOrEmpty(If(String.IsNullOrEmpty(waybill.ShortCode), String.Empty, waybill.ShortCode.Trim())) Then
                        waybill.Shpt_Status = Enums.WaybillStatus.New
                        waybill.Validation_Error = If(Not String.IsNullOrEmpty(waybill.Validation_Error), $"{waybill.Validation_Error}!!ShortCodeValidationFailed", "!!ShortCodeValidationFailed")
                        WaybillService.SaveWaybillRecord(waybill, False, False, False, False)
                    End If
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Public entry point for manifesting a prepared list; FileName is used for the file manifest
    ''' and later as the email attachment.
    ''' </summary>
    Public Sub RunManifesting(_WaybillsToManifest As List(Of WaybillRecord), Optional ManifestToFile As Boolean = False, Optional FileName As String = "")

        If ManifestToFile Then

            ' For a file manifest, a single waybill whose Services text contains "COD" (trimmed
            ' and upper-cased) refuses the whole batch.
            If _WaybillsToManifest.Exists(Function(o) o.Services.IsNotNullOrEmpty AndAlso o.Services.Trim.ToUpper.Contains("COD")) Then

                Helpers.ShowErrorMessage(ResourcesHelper.CODShipmentsNeedOnlineManifestingMessage, ResourcesHelper.ClickToShipMessage)

                Exit Sub

            End If

        End If

        ' Runs before the dialog so records failing the short-code rule are already saved as New
        ' with the marker, and runs again after a successful run.
        ValidateShortCodesForManifesting(_WaybillsToManifest)

        Dim Manifested As Boolean = False

        ' Manifested records whether the dialog's Execute returned True; only then does the email
        ' step below run.
        Using OpenDialog As New frmManifestingCallDialog(Me, _WaybillsToManifest, ManifestToFile, FileName)

            If OpenDialog.Execute(True, False) Then

                Manifested = True

                ValidateShortCodesForManifesting(_WaybillsToManifest)

                FillPendingShipments()
                ' Reloads manifested shipments from midnight three days back up to now; at 14:00
                ' the range starts at 00:00 three days earlier.
                FillManifestedShipments(Now.AddDays(-3).Date, Now, True)
                FillSystemInformation()

                ' This switch comes from the form's _Settings field, not from a fresh
                ' SettingsService read. When it is off, the manifest report dialog opens without
                ' asking.
                If _Settings.ManifestPrintPrompt Then

                    Dim dr As DialogResult = MessageBox.Show(ResourcesHelper.ManifestReportPrintingConfirmationMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                    If dr = Windows.Forms.DialogResult.Yes Then

                        Using OpenDialog2 As New frmPrintManifestReportCallDialog(Me, _WaybillsToManifest)
                            OpenDialog2.Execute(True, False)
                        End Using

                    End If

                Else

                    Using OpenDialog2 As New frmPrintManifestReportCallDialog(Me, _WaybillsToManifest)
                        OpenDialog2.Execute(True, False)
                    End Using

                End If

            End If

        End Using

        ' The email offer follows the dialog only when Execute succeeded.
        If ManifestToFile AndAlso Manifested Then

            If MessageBox.Show(ResourcesHelper.ManifestFileEmailConfirmationMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                ' A value under HKLM\SOFTWARE\Clients\Mail is taken as proof that an email client
                ' is registered; Nothing, whether the key or the value is absent, stops here with
                ' an error message.
                Dim x = Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Clients\Mail", "", Nothing)

                If x Is Nothing Then

                    Helpers.ShowErrorMessage(ResourcesHelper.NoEmailClientInstalledMessage, ResourcesHelper.ClickToShipMessage)

                    Exit Sub

                End If

                Dim Settings As SystemSettingRecord = SettingsService.GetSettings()

                Dim MapiHelper As New MapiHelper

                ' Recipient, attachment, subject and body come from the ManifestToFile email
                ' settings; any exception from these MAPI calls is shown to the user instead of
                ' being raised.
                Try

                    MapiHelper.AddRecipientTo(Settings.ManifestToFile_EmailTo)
                    MapiHelper.AddAttachment(FileName)
                    MapiHelper.SendMailPopup(Settings.ManifestToFile_EmailSubject, Settings.ManifestToFile_EmailBody)

                Catch ex As Exception

                    Helpers.ShowErrorMessage(ex.Message, "Unhandled Exception")

                End Try

                MapiHelper = Nothing
                Settings = Nothing

            End If

        End If

    End Sub

    Private Sub bbiShipmentEntryNew_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentEntryNew.ItemClick

        NewShipment()

    End Sub

    Private Sub bbiShipmentEntryEdit_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentEntryEdit.ItemClick

        EditShipment()

    End Sub

    Private Sub bbiShipmentEntryDuplicate_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentEntryDuplicate.ItemClick

        ' The button stays disabled while DuplicateShipments runs, so repeated clicks cannot start
        ' overlapping duplications.
        bbiShipmentEntryDuplicate.Enabled = False

        DuplicateShipments()

        bbiShipmentEntryDuplicate.Enabled = True

    End Sub

    Private Sub bbiShipmentEntryPickup_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentEntryPickup.ItemClick

        SchedulePickup()

    End Sub

    Private Sub bbiShipmentEntryCommercialInvoice_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentEntryCommercialInvoice.ItemClick

        ShowCommercialInvoice()

    End Sub

    Private Sub bbiShipmentEntryPriceShipment_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentEntryPriceShipment.ItemClick

        ' The pending grid is reloaded after pricing so it shows the rows as they are after
        ' PriceShipments.
        PriceShipments()
        FillPendingShipments()

    End Sub

#End Region

End Class
