' Handles the tracking, pickup and settings tabs of the main ribbon form. On the tracking tab,
' waybill, reference and date-range entries are added to the shared _TrackingRequests queue
' through AddToTrackingQueue, and the request grid is redrawn with FillTrackingRequests. Starting
' the queue passes a copy of it to a progress dialog, and that dialog's results are bound to the
' results grid. The pickup grid is reloaded from PickupService by FillPickups after each create,
' cancel or refresh, and a background worker runs that reload on the UI thread. Settings actions
' mostly open modal dialogs; some then reload _Settings or system information, and changing the
' database path restarts the application.
Imports System.Windows.Forms
Imports System.Drawing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports System.ComponentModel
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Z.ExtensionMethods
Imports Elsazo.ClientApps.ClickToShip.Lib.Enums
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.Helpers
Imports Elsazo.Helpers.Net
Imports Elsazo.ClientApps.ClickToShip.Application.PresentationEntities
Imports Elsazo.ClientApps.ClicktoShip.DBs.Services
Imports DevExpress.XtraGrid.Views.Base
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities.Utilities.ExceptionHandling
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraEditors.Repository

Partial Public Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Tracking Tab"

#Region "Methods"

#Region "Add Tracking Requests"

    ''' <summary>
    ''' The trimmed text is both tested and queued, so whitespace-only input is ignored and " 123 "
    ''' is queued as "123". The box is cleared only after a successful add.
    ''' </summary>
    Private Sub AddWaybillTrackingInformation()
        If Not String.IsNullOrEmpty(Me.txtTrackWaybill.Text.Trim()) Then
            AddToTrackingQueue("Waybill", Me.txtTrackWaybill.Text.Trim())
            FillTrackingRequests()
            Me.txtTrackWaybill.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Pressing Enter in the reference box does the same as the add button, since both go through
    ''' the same add method.
    ''' </summary>
    Private Sub txtTrackReference_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtTrackReference.KeyDown
        If e.KeyCode = Keys.Enter Then
            AddWaybillReferenceTrackingInformation()
        End If
    End Sub

    Private Sub btnAddQ2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddQ2.Click
        AddWaybillReferenceTrackingInformation()
    End Sub

    ''' <summary>
    ''' Same steps as the waybill add, but the request is queued under the "Reference" type string.
    ''' </summary>
    Private Sub AddWaybillReferenceTrackingInformation()
        If Not String.IsNullOrEmpty(Me.txtTrackReference.Text.Trim()) Then
            AddToTrackingQueue("Reference", Me.txtTrackReference.Text.Trim())
            FillTrackingRequests()
            Me.txtTrackReference.Text = String.Empty
        End If
    End Sub

    Private Sub btnDateRangeTrack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDateRangeTrack.Click

        ' Days is the whole-day part of the TimeSpan, so any fraction is dropped. A 31-day span is
        ' accepted and a 32-day span is rejected. A To date earlier than From gives a negative
        ' count and gets past this check.
        If Me.dtpTo.Value.Subtract(Me.dtpFrom.Value).Days > 31 Then
            ShowErrorMessage(ResourcesHelper.TrackingIntervalErrorMessage, ResourcesHelper.ClickToShipMessage)
            Return
        End If

        ' The range is queued as display text in the current culture's short date format, not as
        ' DateTime values.
        AddToTrackingQueue("Date Range", String.Format("From: {0} To: {1}", Me.dtpFrom.Value.ToShortDateString(), Me.dtpTo.Value.ToShortDateString()))
        FillTrackingRequests()
    End Sub

#End Region

#Region "Process Tracking Requests Queue"

    ''' <summary>
    ''' The results grid is cleared first, so an earlier run's results never stay on screen beside a
    ''' failed or cancelled run.
    ''' </summary>
    Private Sub ProcessTrackingQueue()
        _TrackingResults = Nothing
        Me.grdTrackingResults.DataSource = _TrackingResults
        Me.grdTrackingResults.RefreshDataSource()

        If _TrackingRequests.Count <> 0 Then
            ' The dialog gets a new list holding the same queued records, so later changes to
            ' _TrackingRequests do not change the list it is working on.
            Dim trackingReqs As New List(Of TrackRequestRecord)

            trackingReqs.AddRange(_TrackingRequests)

            Using frm As frmTrackingProgress = New frmTrackingProgress(Me, trackingReqs)
                ' Results are bound only when Execute returns True; otherwise the grid stays empty
                ' from the clearing above. The queue itself is not emptied here.
                If frm.Execute(True) Then
                    'Fill Data Grid
                    _TrackingResults = frm.TrackingResults
                    Me.grdTrackingResults.DataSource = _TrackingResults
                    Me.grdTrackingResults.RefreshDataSource()
                End If
            End Using
        End If
    End Sub

#End Region

#End Region

#Region "Control Events"

    Private Sub bbiTrackingStart_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiTrackingStart.ItemClick
        ' This checks for Nothing as well as for an empty queue, while ProcessTrackingQueue checks
        ' only the count.
        If _TrackingRequests IsNot Nothing AndAlso _TrackingRequests.Count <> 0 Then
            ProcessTrackingQueue()
        End If
    End Sub

    Private Sub bbiTrackingRemoveEntry_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiTrackingRemoveEntry.ItemClick
        ' Integer.MinValue is the no-focus value. The data-source index is applied directly to
        ' _TrackingRequests, so the request grid's rows must match that list in the same order.
        Dim focusedRowHandle As Integer = grdvTrackingRequests.GetFocusedDataSourceRowIndex()
        If focusedRowHandle <> Integer.MinValue Then
            _TrackingRequests.RemoveAt(focusedRowHandle)
            FillTrackingRequests()
        End If
    End Sub

    Private Sub bbiTrackingExport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiTrackingExport.ItemClick
        ' The button stays disabled while the save dialog is open and is enabled again whether or
        ' not a file was chosen.
        Me.bbiTrackingExport.Enabled = False

        With Me.svdMain
            .DefaultExt = ".xls"
            .Filter = "Excel Files|*.xls"
            .InitialDirectory = "C:\"
        End With

        If Me.svdMain.ShowDialog(Me) = DialogResult.OK Then
            ' Writes the results view as currently shown to the legacy .xls format at the chosen
            ' path.
            Me.grdvTrackingResults.ExportToXls(svdMain.FileName)
        End If

        Me.bbiTrackingExport.Enabled = True
    End Sub

    Private Sub grdvTrackingResults_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles grdvTrackingResults.MouseDown
        Dim view As GridView = DirectCast(sender, GridView)
        Dim hInfo As GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))
        ' Hit-testing the click point means that only a click inside a data cell whose column has
        ' an editor can open anything. Clicks on headers and empty areas give no row cell and do
        ' nothing.
        If hInfo IsNot Nothing AndAlso hInfo.InRowCell AndAlso hInfo.Column.ColumnEdit IsNot Nothing Then
            ' The type is compared exactly, so an editor derived from RepositoryItemHyperLinkEdit
            ' would not match.
            If hInfo.Column.ColumnEdit.GetType() Is GetType(RepositoryItemHyperLinkEdit) Then
                Dim val As Object = view.GetRowCellValue(hInfo.RowHandle, hInfo.Column)
                If val IsNot Nothing AndAlso val.ToString() <> String.Empty Then
                    ' The address is the site prefix from _Settings with the cell text added,
                    ' opened through the shell's default handler. Empty cells are skipped, so the
                    ' bare prefix is never opened.
                    System.Diagnostics.Process.Start(_Settings.QuadetroComSite & val.ToString())
                End If
            End If
        End If
        hInfo = Nothing
    End Sub

#End Region

#End Region

#Region "Pickup Tab"

#Region "Methods"

    Private Sub FillPickups()
        ' Each PickupRecord from the service is converted to a PickupRecordView with
        ' ConvertToPickupRecordView before binding, so the grid is rebuilt from a fresh list on
        ' every call.
        Dim pickupRecords As List(Of PickupRecordView) = PickupService.GetAllPickupRecords(True).ConvertAll(Of PickupRecordView)(New Converter(Of PickupRecord, PickupRecordView)(AddressOf ConvertToPickupRecordView))
        Me.grdPickups.DataSource = pickupRecords
        Me.grdPickups.RefreshDataSource()
    End Sub

    ''' <summary>
    ''' When Nothing is passed, the dialog's own Waybills value is left as it is.
    ''' </summary>
    Private Sub CreatePickup(Optional ByVal Waybills As List(Of WaybillRecord) = Nothing)
        Using frm As New frmPickup()
            If Waybills IsNot Nothing Then
                frm.Waybills = Waybills
            End If
            frm.ShowDialog(Me)
        End Using
    End Sub

#End Region

#Region "Control Events"

#Region "Create"

    Private Sub bbiPickupsCreate_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPickupsCreate.ItemClick
        ' The grid is reloaded after the dialog closes, whatever the dialog's result.
        CreatePickup(Nothing)
        FillPickups()
    End Sub

#End Region

#Region "Cancel"

    Private Sub bbiPickupsCancel_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPickupsCancel.ItemClick
        ' The button is disabled for the whole handler, so another click cannot start a second
        ' cancellation while the confirmation or call dialog is open.
        Me.bbiPickupsCancel.Enabled = False

        ' The focused view row is converted back to the record type that the cancel dialog takes.
        Dim pickupRecord As PickupRecord = ConvertToPickupRecord(DirectCast(Me.grdvPickups.GetFocusedRow(), PickupRecordView))

        If pickupRecord IsNot Nothing Then
            ' Already-cancelled pickups are skipped silently. Because of AndAlso, the confirmation
            ' showing the pickup's collection reference appears only for active ones.
            If Not pickupRecord.Cancelled AndAlso MessageBox.Show(Me, String.Format(ResourcesHelper.CancelPickupConfirmationMessage, pickupRecord.Collection_Reference), ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                Using frm As New frmCancelPickupCallDialog(Me, pickupRecord)
                    frm.Execute(True, False)
                    ' The grid is reloaded after the call dialog whatever its outcome, so the new
                    ' cancelled state comes back from the service.
                    FillPickups()
                End Using
            End If
        End If

        Me.bbiPickupsCancel.Enabled = True
    End Sub

#End Region

#Region "Default"

    ''' <summary>
    ''' The caption button of the pickups ribbon group opens the same pickup defaults as the
    ''' settings tab.
    ''' </summary>
    Private Sub rpgPickups_CaptionButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgPickups.CaptionButtonClick
        PickupDefaults()
    End Sub

#End Region

#Region "Records"

#Region "View"

    Private Sub bbiPickupsRecordsExport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPickupsRecordsExport.ItemClick
        ' Uses the shared generic ExportData with the pickups export type, the pickups grid view
        ' and the "Pickups" label.
        ExportData(Of PickupRecordView)(ExportTypeEnum.Pickups, Me.grdvPickups, "Pickups")
    End Sub

    Private Sub bbiPickupsShowColumnChooser_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPickupsShowColumnChooser.ItemClick
        Me.grdvPickups.ShowCustomization()
    End Sub

    Private Sub bbiPickupsCurrentViewRefresh_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPickupsCurrentViewRefresh.ItemClick
        FillPickups()
    End Sub

#End Region

#End Region

#Region "Background Worker"

    Private Sub bgwPickupsRecords_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwPickupsRecords.DoWork
        ' All the work runs inside Invoke on the UI thread, because FillPickups touches grid
        ' controls. The worker thread only waits, so the UI is still blocked during the load. An
        ' exception inside Invoke is raised again on the worker and reaches RunWorkerCompleted as
        ' e.Error.
        Me.Invoke(New MethodInvoker(Sub()
                                        Me.lnkQuickLinksNewPickup.Enabled = False
                                        Me.rpPickups.Visible = False
                                        ' Layout is suspended around the rebind while the pickups
                                        ' page is hidden and the new-pickup link is disabled.
                                        Me.grdPickups.SuspendLayout()
                                        FillPickups()
                                        Me.grdPickups.ResumeLayout()
                                    End Sub))
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork ends. It shows the page and enables the link again, even
    ''' when the load failed, and reports any error by its message only.
    ''' </summary>
    Private Sub bgwPickupsRecords_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwPickupsRecords.RunWorkerCompleted
        Me.rpPickups.Visible = True
        Me.lnkQuickLinksNewPickup.Enabled = True
        If e.Error IsNot Nothing Then
            ShowErrorMessage(e.Error.Message, ResourcesHelper.ClickToShipMessage)
        End If
    End Sub

#End Region

#End Region

#End Region

#Region "Settings Tab"

#Region "Methods"

    ''' <summary>
    ''' Offline import refreshes system information only when the import dialog returns OK.
    ''' </summary>
    Private Sub RefreshStockRangeOffline()
        Using frm As New frmOfflineStockRangeImport
            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                FillSystemInformation()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' The product group code selects which range set the call dialog fetches; "EXP" and "DOM" are
    ''' passed below.
    ''' </summary>
    Private Sub RefreshStockRangeOnline(ByVal ProductGroup As String)
        Using frm As New frmFillRangesCallDialog(Me, ProductGroup)
            frm.Execute(True)
        End Using
    End Sub

    ''' <summary>
    ''' Refreshes both product groups in order, then account ranges only when the service allows it.
    ''' System information is redrawn once at the end, whatever each call's outcome.
    ''' </summary>
    Private Sub RefreshOnlineStockRanges()
        Me.RefreshStockRangeOnline("EXP")

        Me.RefreshStockRangeOnline("DOM")

        If AccountRangeService.CanRefreshAccountsStockRanges() Then
            Using frm As New frmFillAccountRangesCallDialog(Me)
                frm.Execute(True)
            End Using
        End If

        FillSystemInformation()
    End Sub

#End Region

#Region "Control Events"

#Region "Application Settings"

    Private Sub bbiSettingsApplicationSettings_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSettingsApplicationSettings.ItemClick
        Using frm As New frmApplicationSettings
            frm.ShowDialog(Me)
        End Using
        ' Settings are reloaded even if the dialog was cancelled, so _Settings, which supplies the
        ' tracking link prefix, matches what is stored.
        _Settings = SettingsService.GetSettings()
    End Sub

#End Region

#Region "Defaults"

    Private Sub bbiSettingsShipmentDefaults_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSettingsShipmentDefaults.ItemClick
        ShowShipmentDefaults()
    End Sub

    Private Sub bbiSettingsPickupDefaults_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSettingsPickupDefaults.ItemClick
        PickupDefaults()
    End Sub

#End Region

#Region "Commodities Shipper Refrences"

    Private Sub bbiSettingsCommoditiesShipperRefrences_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSettingsCommoditiesShipperRefrences.ItemClick
        Using frm As New frmCommodities
            frm.ShowDialog(Me)
        End Using
    End Sub

#End Region

#Region "Connections"

    Private Sub bbiSettingsConnections_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSettingsConnections.ItemClick
        Using frm As New frmConnectionStrings
            frm.ShowDialog(Me)
        End Using
        ' Settings are reloaded after the connections dialog closes, as after the application
        ' settings dialog.
        _Settings = SettingsService.GetSettings()
    End Sub

#End Region

#Region "Stock Range"

    Private Sub bbiSettingsRefreshStock_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSettingsRefreshStock.ItemClick
        ' Offline mode uses the file import and skips all online range calls.
        If MainModule.IsOffline Then
            RefreshStockRangeOffline()
            Return
        End If

        RefreshOnlineStockRanges()
    End Sub

#End Region

#Region "System Information"

    Private Sub bbiSettingsSystemInformation_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSettingsSystemInformation.ItemClick
        Using frm As New frmSystemInformation
            frm.ShowDialog(Me)
        End Using
    End Sub

#End Region

#Region "25_08_2022"
    Private Sub bbiSettingsAccounts_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSettingsAccounts.ItemClick
        Using frm As New frmAccounts()
            frm.ShowDialog(Me)
        End Using
    End Sub
#End Region

#Region "06_09_2023"
    Private Sub bbiSettingsManageSecurity_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSettingsManageSecurity.ItemClick
        Using frm As New frmUsersGroups()
            frm.ShowDialog(Me)
        End Using
    End Sub
#End Region

#Region "16_09_2023"
    Private Sub bbiSettingsScanToPrint_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSettingsScanToPrint.ItemClick

        ' An empty or Nothing result means the shipment defaults are valid. Otherwise the errors
        ' are shown, the defaults dialog opens for correction, and scan-to-print is not opened.
        Dim defaultProductsError As String = DefaultProductsValidation()

        If Not String.IsNullOrEmpty(defaultProductsError) Then

            MessageBox.Show(Me, ResourcesHelper.ConsiderFollowingErrorsMessage + vbCrLf + defaultProductsError, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.OK, MessageBoxIcon.Error)

            ShowShipmentDefaults()

            Exit Sub

        End If

        Using frm As New ScanToPrintForm()
            frm.ShowDialog(Me)
        End Using
    End Sub
#End Region

#Region "24_12_2023"
    Private Sub bbiViewStockRanges_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiViewStockRanges.ItemClick
        Using frm As New frmStock()
            frm.ShowDialog(Me)
        End Using
    End Sub
#End Region

#Region "11_03_2024"
    Private Sub bbiSettingsRegistration_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSettingsRegistration.ItemClick

        ' The current user's ID is passed to the query, and any record returned blocks
        ' reinitialization.
        Dim loggedInUsers As List(Of LoggedInUserRecord) = LoggedInUsersService.GetAll(MainModule.LoggedInUserRecord.ID)

        If loggedInUsers.Count > 0 Then
            'Users logged in. we cannot reinitialize
            MessageBox.Show(Me, ResourcesHelper.CannotReinitializeForLoggedInUsersMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.OK, MessageBoxIcon.Error)

            ' Lists the logged-in users so the blocking sessions can be seen before trying again.
            Using frm As New frmLoggedInUsers()
                frm.ShowDialog(Me)
            End Using
        Else
            If MessageBox.Show(Me, ResourcesHelper.ReinitializationConfirmationMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                ' Any pending shipment blocks reinitialization. A Nothing or empty dictionary
                ' skips this check, while a non-empty dictionary without a "PendingCount" key
                ' makes the indexer throw KeyNotFoundException.
                Dim WaybillsStatistics As Dictionary(Of String, Integer) = WaybillService.GetWaybillsStatistics()

                If WaybillsStatistics IsNot Nothing AndAlso WaybillsStatistics.Count > 0 Then

                    If WaybillsStatistics("PendingCount") > 0 Then
                        MessageBox.Show(Me, ResourcesHelper.AllPendingShipmentsShouldBeManifestedMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If

                End If

                ReinitializeRegistration()

            End If
        End If
    End Sub
#End Region

#Region "ChangeDBPath"
    Private Sub bbiSettingsChangeDBPath_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSettingsChangeDBPath.ItemClick
        Using frm As New frmDatabasePath()
            If frm.ShowDialog(Me) = DialogResult.OK Then
                ' The flag is set before Application.Restart is called, so shutdown code that
                ' reads _Restart sees it.
                _Restart = True
                System.Windows.Forms.Application.Restart()
            End If
        End Using
    End Sub
#End Region

#Region "DBBackup"
    Private Sub bbiSettingsDBBackup_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSettingsDBBackup.ItemClick

        Dim fromDirectory As String = String.Empty
        ' The configured database location is read before the setup form opens; an empty value is
        ' later replaced by GetDefaultFolder.
        Dim toDirectory As String = DBSettingsService.GetDBConnectionInformation().Location

        Using DataSetupFrm As DataSetupForm = New DataSetupForm()

            ' The setup form's DialogResult is read after SetupDatabase returns; any result other
            ' than OK ends the backup without copying.
            DataSetupFrm.SetupDatabase()

            If DataSetupFrm.DialogResult = System.Windows.Forms.DialogResult.OK Then

                ' The typed folder is used only if it names an existing directory; otherwise an
                ' empty string is passed to the copy dialog.
                If Not String.IsNullOrEmpty(DataSetupFrm.txtServer.Text) AndAlso System.IO.Directory.Exists(DataSetupFrm.txtServer.Text) Then
                    fromDirectory = DataSetupFrm.txtServer.Text
                End If
            Else
                Exit Sub

            End If

            ' Backup passes the database location (or the default folder) first, the chosen folder
            ' second, and False last. Restore below swaps the two folders and passes True.
            Using frm As New frmCopyDirectoryCallDialog(Me, If(String.IsNullOrEmpty(toDirectory), GetDefaultFolder(), toDirectory), fromDirectory, False)
                frm.Execute(True)
            End Using

        End Using

    End Sub
#End Region

#Region "RestoreDB"
    Private Sub bbiSettingsDBRestore_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSettingsDBRestore.ItemClick

        Dim fromDirectory As String = String.Empty

        Using DataSetupFrm As DataSetupForm = New DataSetupForm()

            DataSetupFrm.SetupDatabase()

            If DataSetupFrm.DialogResult <> DialogResult.OK Then
                Exit Sub
            End If

            ' The same test as in backup, written as a negated OrElse: the text is used only when
            ' it is non-empty and an existing directory.
            If Not (String.IsNullOrEmpty(DataSetupFrm.txtServer.Text) OrElse Not System.IO.Directory.Exists(DataSetupFrm.txtServer.Text)) Then
                fromDirectory = DataSetupFrm.txtServer.Text
            End If

        End Using

        ' The restore copy runs after the setup form is disposed, with the chosen folder first and
        ' the configured location second. Unlike backup, no default folder replaces an empty
        ' location.
        Using frm As New frmCopyDirectoryCallDialog(Me, fromDirectory, DBSettingsService.GetDBConnectionInformation().Location, True)
            frm.Execute(True)
        End Using

    End Sub
#End Region

#Region "DBCompact"
    Private Sub bbiSettingsDBCompact_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSettingsDBCompact.ItemClick
        ' Compaction and repair run through a progress dialog owned by this form.
        Using frm As New frmRepairDatabaseProgress(Me)
            frm.Execute(True)
        End Using

    End Sub
#End Region

#End Region

#End Region

#Region "Shipper Tab"

#End Region

#Region "Consignee Tab"

#End Region

End Class
