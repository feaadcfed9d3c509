' Drives the main form's shipment screens: the pending-shipments grid, the manifested shipment log
' and the tracking queue. Two background workers load each grid by marshalling the load back onto
' the UI thread, and their completion handlers show the ribbon page again and report any error.
' FillManifestedShipments is the one entry point that loads the log, and the refresh button, the
' period picker and the two date editors all feed it a date range. The log can be shown as a grid
' view or a card view, so commands, search filters and tracking act on whichever view is the
' grid's MainView.
Imports System.ComponentModel
Imports System.Text
Imports Z.ExtensionMethods
Imports Elsazo.ClientApps.ClickToShip.DBs
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Entities
Imports Elsazo.ClientApps.ClickToShip.Lib.Enums
Imports Elsazo.ClientApps.ClickToShip.Lib.Interfaces
Imports Elsazo.ClientApps.ClickToShip.Lib.LookupEntitiesNames
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Application.PresentationEntities
Imports Elsazo.ClientApps.ClickToShip.Application.PresentationEntities.CTSTracking

Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Base.ViewInfo
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI

Imports VistaDB
Imports VistaDB.MSSQL
Imports VistaDB.DDA
Imports VistaDB.Diagnostic

Imports Elsazo.ClientApps.ClickToShip.Lib.My

Partial Public Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Recomputes whether the shipment entry Commercial Invoice button can be used, based on the
    ''' focused row, each time the selection changes.
    ''' </summary>
    Private Sub grdvShipmentEntry_SelectionChanged(ByVal sender As Object, ByVal e As SelectionChangedEventArgs) Handles grdvShipmentEntry.SelectionChanged

        ' Defaults to True, so a session with no logged-in user is not blocked by permissions
        ' here.
        Dim EnableCreateCommericialInvoice As Boolean = True

        ' The button starts disabled and is only turned back on at the end, when every check below
        ' passes.
        bbiShipmentEntryCommercialInvoice.Enabled = False

        If Not (LoggedInUser Is Nothing) Then
            EnableCreateCommericialInvoice = LoggedInUser.Permissions.Find(Function(Record) Record.Permission_ID = [Lib].Enums.PermissionEnum.Able_to_add_and_edit_commercial_invoices).Checked
        End If

        ' Runs only while some rows are unselected. When every row is selected the button stays
        ' disabled and the select-all caption is left unchanged.
        If grdvShipmentEntry.GetSelectedRows.Count < grdvShipmentEntry.RowCount Then
            ' Clears the select-all flag and restores the "Select All" caption, because a partial
            ' selection means the toggle no longer reflects a full selection.
            _SelectAll = False
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))

            bbiShipmentEntrySelectAll.Caption = resources.GetString("SelectAll")

            Dim DefaultSelectRow = DirectCast(grdvShipmentEntry.GetFocusedRow(), WaybillRecord)

            If Not (DefaultSelectRow Is Nothing) Then
                ' Matches the trimmed product code of each loaded product against the focused
                ' row's trimmed product. The null-conditional operator keeps a missing product
                ' from throwing here.
                Dim ProductLookup = _Products.Find(Function(Record) Record.Product_Code.Trim.EqualsAny(True, DefaultSelectRow.Product?.Trim))

                Dim ProductCommercial = False
                ' A destination and a product are both required. Without them the row is treated
                ' as non-dutiable and the button stays disabled.
                If Not (String.IsNullOrEmpty(DefaultSelectRow.Dest_Code)) AndAlso Not String.IsNullOrEmpty(DefaultSelectRow.Product) Then
                    If ProductLookup IsNot Nothing Then
                        ' A destination-specific company product type record takes precedence. If
                        ' that record exists but is not dutiable, the product's own Dutiable flag
                        ' is still consulted, so either source can mark the shipment as
                        ' commercial.
                        Dim ProductCompanyLookup As CompanyProductTypeRecord = LookupListsService.GetCompanyProductTypeRecord(DefaultSelectRow.Dest_Code, DefaultSelectRow.Product_Group, DefaultSelectRow.Product)

                        If ProductCompanyLookup IsNot Nothing AndAlso ProductCompanyLookup.Dutiable Then
                            ProductCommercial = True
                        ElseIf ProductLookup.Dutiable Then
                            ProductCommercial = True
                        End If
                    End If
                End If

                If ProductCommercial Then
                    ' Dutiability alone is not enough: the user's add/edit commercial invoice
                    ' permission must also allow it.
                    bbiShipmentEntryCommercialInvoice.Enabled = EnableCreateCommericialInvoice
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' The worker thread only hands the whole load back to the UI thread through Invoke, because
    ''' every step touches controls. An exception thrown inside the delegate comes back through
    ''' Invoke and surfaces in e.Error of the completion handler.
    ''' </summary>
    Private Sub bgwPendingShipmentsRecords_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwPendingShipmentsRecords.DoWork

        Me.Invoke(New MethodInvoker(Sub()
                                        ' Quick links that start new work on the pending list are
                                        ' disabled, and the ribbon page is hidden, until
                                        ' RunWorkerCompleted restores them.
                                        lnkQuickLinksNewShipment.Enabled = False
                                        lnkQuickLinksImportShipments.Enabled = False
                                        lnkQuickLinksIssueEndOfDayManifest.Enabled = False

                                        rpShipmentEntry.Visible = False

                                        ' Suspends layout around the fill so the grid does not
                                        ' re-lay itself out row by row while FillPendingShipments
                                        ' rebinds it.
                                        grdShipmentEntry.SuspendLayout()
                                        FillPendingShipments()
                                        grdShipmentEntry.ResumeLayout()
                                    End Sub))

    End Sub

    ''' <summary>
    ''' Runs whether or not the load failed, so the links and the page are always re-enabled before
    ''' any error message is shown.
    ''' </summary>
    Private Sub bgwPendingShipmentsRecords_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwPendingShipmentsRecords.RunWorkerCompleted
        lnkQuickLinksNewShipment.Enabled = True
        lnkQuickLinksImportShipments.Enabled = True
        lnkQuickLinksIssueEndOfDayManifest.Enabled = True

        rpShipmentEntry.Visible = True
        If e.Error IsNot Nothing Then
            ShowErrorMessage(e.Error.Message, ResourcesHelper.ClickToShipMessage)
        End If

    End Sub

    Private Sub ContextMenuPrintShipment()
        PrintOrPreviewShipmentWaybill(grdvShipmentEntry, Nothing, True)
    End Sub

    Private Sub ContextMenuPreviewShipment()
        PrintOrPreviewShipmentWaybill(grdvShipmentEntry, Nothing, False)
    End Sub

    Private Sub SchedulePickup()

        ' Turns each selected pending row into a WaybillRecord and books a single pickup for all
        ' of them. It then reloads the pickup list so the new pickup appears. With no rows
        ' selected, nothing happens.
        Dim indexes() As Integer = grdvShipmentEntry.GetSelectedRows()

        If indexes IsNot Nothing AndAlso indexes.Length > 0 Then
            Dim tempWaybillRecords = New List(Of WaybillRecord)

            For Each i As Integer In indexes
                Dim shipmentRecord As WaybillRecordView = DirectCast(grdvShipmentEntry.GetRow(i), WaybillRecordView)
                tempWaybillRecords.Add(ConvertToWaybillRecord(shipmentRecord))
            Next

            CreatePickup(tempWaybillRecords)
            FillPickups()
        End If
    End Sub

    Private Sub ManifestShipmentsContextMenu()
        ManifestShipments(False, "")
    End Sub

    Public Sub GetSelectedCellOnClipboardShipmentEntry()
        ' Copies the focused cell's display text (the formatted value shown in the grid) rather
        ' than the raw underlying value.
        Clipboard.SetDataObject(grdvShipmentEntry.GetFocusedDisplayText)
    End Sub

    Private Sub bbiShipmentLogPreviewWaybill_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentLogPreviewWaybill.ItemClick
        ' The button is disabled while the preview runs so repeated clicks cannot start a second
        ' preview. It is re-enabled once the call returns.
        bbiShipmentLogPreviewWaybill.Enabled = False

        ' Passes whichever log view is currently displayed, and Nothing for the other one.
        If grdShipmentLog.MainView Is grdvShipmentLog Then
            PrintOrPreviewShipmentWaybill(grdvShipmentLog, Nothing, False)
        Else
            PrintOrPreviewShipmentWaybill(Nothing, crdvShipmentLog, False)
        End If

        bbiShipmentLogPreviewWaybill.Enabled = True
    End Sub

    Private Sub bbiShipmentLogPreviewManifest_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentLogPreviewManifest.ItemClick
        Using _Manifests As New frmManifests
            _Manifests.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Loads the manifested shipments into the log. SilentLoad queries the waybill service directly
    ''' for the date range and converts each record to a view row. Otherwise the search dialog runs
    ''' the query and its ManifestedWaybills result is used. The grid view is always made the main
    ''' view afterwards, so a reload leaves card mode.
    ''' </summary>
    Private Sub FillManifestedShipments(ByVal DateFrom As Date, ByVal DateTo As Date, ByVal SilentLoad As Boolean)

        Dim _ShipmentLogRecords As List(Of WaybillRecordView) = Nothing

        If SilentLoad Then
            _ShipmentLogRecords = WaybillService.GetByDateRangeShippedWaybillRecords(DateFrom, DateTo).ConvertAll(Of WaybillRecordView)(AddressOf ConvertToWaybillRecordView)
        Else

            Using _SearchShipmentLogCall As New frmSearchShipmentLogCallDialog(Me, DateFrom, DateTo)
                _SearchShipmentLogCall.Execute(True, False)
                _ShipmentLogRecords = _SearchShipmentLogCall.ManifestedWaybills
            End Using
        End If

        grdShipmentLog.MainView = grdvShipmentLog
        grdShipmentLog.DataSource = _ShipmentLogRecords

        grdShipmentLog.RefreshDataSource()

    End Sub

    ''' <summary>
    ''' The click point is stored before anything else, so other handlers can use the last mouse
    ''' position on the log.
    ''' </summary>
    Private Sub grdvShipmentLog_MouseDown(sender As Object, e As MouseEventArgs) Handles grdvShipmentLog.MouseDown
        _MouseHitPoint = New Point(e.X, e.Y)

        Dim view As GridView = sender

        If view IsNot Nothing Then
            Dim hitInfo As GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))

            ' Only a right-click on a data row opens the menu. Group rows and clicks outside rows
            ' fall through.
            If e.Button = MouseButtons.Right AndAlso hitInfo.InRow Then
                If Not view.IsGroupRow(hitInfo.RowHandle) Then
                    ' Only the previously focused row is unselected. Other selected rows stay
                    ' selected, so Track acts on the whole selection plus the clicked row.
                    view.UnselectRow(view.FocusedRowHandle)
                    view.FocusedRowHandle = hitInfo.RowHandle
                    view.SelectRow(hitInfo.RowHandle)

                    Dim _ResourceManager As New ComponentModel.ComponentResourceManager(GetType(frmMain))

                    Dim _ShipmentLogShipmentGridViewMenu As New ViewMenu(view)

                    ' Each menu item carries the view in its Tag, and its handler is a
                    ' parameterless method of this form.
                    Dim _MenuItemTrack As New DXMenuItem(_ResourceManager.GetString("ShipmentLogGridMenuOptionTrack"), AddressOf TrackShipments)
                    _MenuItemTrack.Tag = view

                    Dim _MenuItemExport As New DXMenuItem(_ResourceManager.GetString("ShipmentLogGridMenuOptionExport"), AddressOf ExportShipments)
                    _MenuItemExport.Tag = view

                    Dim _MenuItemCopyCellValueToClipboard As New DXMenuItem(_ResourceManager.GetString("ShipmentLogGridMenuOptionCopyCellValue"), AddressOf GetSelectedCellOnClipboardShipmentLog)
                    _MenuItemCopyCellValueToClipboard.Tag = view

                    ' Track and Export are each gated by their own permission. When no user is
                    ' logged in, both stay enabled.
                    If Not (LoggedInUser Is Nothing) Then
                        _MenuItemTrack.Enabled = LoggedInUser.Permissions.Find(Function(Record) Record.Permission_ID = [Lib].Enums.PermissionEnum.Able_to_track_by_shipments_numbers).Checked
                        _MenuItemExport.Enabled = LoggedInUser.Permissions.Find(Function(Record) Record.Permission_ID = [Lib].Enums.PermissionEnum.Able_to_export_manifested_shipments_data).Checked
                    End If

                    ' Tracking needs a connection, so offline mode disables it whatever the
                    ' permission allows.
                    If IsOffline Then
                        _MenuItemTrack.Enabled = False
                    End If

                    _ShipmentLogShipmentGridViewMenu.Items.Add(_MenuItemTrack)
                    _ShipmentLogShipmentGridViewMenu.Items.Add(_MenuItemExport)
                    ' Index 1 is the Export item, so the separator appears between Track and
                    ' Export.
                    _ShipmentLogShipmentGridViewMenu.Items(1).BeginGroup = True
                    _ShipmentLogShipmentGridViewMenu.Items.Add(_MenuItemCopyCellValueToClipboard)

                    _ShipmentLogShipmentGridViewMenu.Show(hitInfo.HitPoint)
                End If
            End If
        End If

    End Sub

    Private Sub bbiShipmentLogTrack_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentLogTrack.ItemClick
        TrackShipments()
    End Sub

    ''' <summary>
    ''' Queues every selected waybill of the active log view for tracking, then binds the queue to
    ''' the tracking grid. It then switches to the tracking page and only after that starts
    ''' processing, so the queued requests are already visible while they are handled.
    ''' </summary>
    Private Sub TrackShipments()
        Dim indexes() As Integer = Nothing

        If grdShipmentLog.MainView Is grdvShipmentLog Then
            indexes = grdvShipmentLog.GetSelectedRows


            If indexes IsNot Nothing AndAlso indexes.Length > 0 Then
                For Each i As Integer In indexes
                    Dim shipmentRecord As WaybillRecord = DirectCast(grdvShipmentLog.GetRow(i), WaybillRecord)
                    AddToTrackingQueue("Waybill", shipmentRecord.Waybill_No)
                Next
            End If
        Else
            indexes = crdvShipmentLog.GetSelectedRows


            If indexes IsNot Nothing AndAlso indexes.Length > 0 Then
                For Each i As Integer In indexes
                    Dim shipmentRecord As WaybillRecord = DirectCast(crdvShipmentLog.GetRow(i), WaybillRecord)
                    AddToTrackingQueue("Waybill", shipmentRecord.Waybill_No)
                Next
            End If
        End If

        FillTrackingRequests()
        rcMain.SelectedPage = rpTracking
        ProcessTrackingQueue()
    End Sub

    Public Sub GetSelectedCellOnClipboardShipmentLog()
        Clipboard.SetDataObject(grdvShipmentLog.GetFocusedDisplayText)
    End Sub


    Private Sub ExportShipments()
        ' Exports the rows of the grid view even when the card view is the one displayed.
        ExportData(Of WaybillRecordView)(ExportTypeEnum.Waybills, grdvShipmentLog, "Waybills")
    End Sub

    Private Sub bbiShipmentLogExport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentLogExport.ItemClick
        ExportShipments()
    End Sub

    Private Sub bbiShipmentLogRefreshView_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentLogRefreshView.ItemClick
        Cursor.Current = Cursors.WaitCursor
        ' Reloads the last three days through the search dialog. For example, run on the 10th, it
        ' asks for the 7th at midnight through the 10th at midnight.
        Dim dvDateFrom As Date = Now.Date.AddDays(-3).Date
        Dim dvDateTo As Date = Now.Date

        FillManifestedShipments(dvDateFrom, dvDateTo, False)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' EditValueChanging fires before the editor commits the value, so the new From date comes from
    ''' e.NewValue and the To date from the other editor. Nothing loads until both dates are set.
    ''' </summary>
    Private Sub beiShipmentLogPeriodFromDateEdit_EditValueChanging(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles beiShipmentLogPeriodFromDateEdit.EditValueChanging
        If Not (e.NewValue Is Nothing) AndAlso Not (beiShipmentLogPeriodToDate.EditValue Is Nothing) Then
            Cursor.Current = Cursors.WaitCursor

            Dim dvDateFrom As Date = Convert.ToDateTime(e.NewValue)
            Dim dvDateTo As Date = Convert.ToDateTime(beiShipmentLogPeriodToDate.EditValue)

            FillManifestedShipments(dvDateFrom, dvDateTo, False)
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the From handler: the new To date comes from e.NewValue and the From date is read
    ''' from its editor.
    ''' </summary>
    Private Sub beiShipmentLogPeriodToDateEdit_EditValueChanging(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles beiShipmentLogPeriodToDateEdit.EditValueChanging
        If Not (e.NewValue Is Nothing) AndAlso Not (beiShipmentLogPeriodFromDate.EditValue Is Nothing) Then
            Cursor.Current = Cursors.WaitCursor

            Dim dvDateFrom As Date = Convert.ToDateTime(beiShipmentLogPeriodFromDate.EditValue)
            Dim dvDateTo As Date = Convert.ToDateTime(e.NewValue)

            FillManifestedShipments(dvDateFrom, dvDateTo, False)
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Builds a free-text filter from the search-by field and the typed value, and applies it to
    ''' both the grid view and the card view so switching views keeps the same filter. A null value
    ''' clears both filters.
    ''' </summary>
    Private Sub beiShipmentLogSearchForEdit_EditValueChanging(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles beiShipmentLogSearchForEdit.EditValueChanging
        Dim filter As String

        If e.NewValue Is Nothing Then
            grdvShipmentLog.ActiveFilter.Clear()
            crdvShipmentLog.ActiveFilter.Clear()
        Else
            Cursor.Current = Cursors.WaitCursor
            filter = String.Empty

            If Not (beiShipmentLogSearchBy.EditValue Is Nothing) Then

                ' The search-by choice is matched to its field definition by display text,
                ' ignoring case.
                Dim field As ShipmentLogSearchByItem = _ShipmentLogSearchFields.Find(Function(Record) Record.Text.ToUpper = beiShipmentLogSearchBy.EditValue.ToString.ToUpper)

                If Not (field Is Nothing) Then
                    Select Case field.Type
                        Case ShipmentLogSearchByType.Number
                            ' Numeric fields produce an equality such as "Waybill_No = 123", with
                            ' the trimmed text inserted as typed.
                            filter = field.PropertyName & " = " & e.NewValue.ToString.Trim

                        Case ShipmentLogSearchByType.Text
                            ' Text fields become a contains-match with single quotes doubled. For
                            ' example, O'Neil becomes LIKE '%O''Neil%'.
                            filter = field.PropertyName & " LIKE '%" & e.NewValue.ToString.Trim.Replace("'", "''") & "%'"

                    End Select
                End If

            End If

            ' When no field matched, or no search-by value is chosen, the filter stays empty and
            ' the current filter is left in place rather than cleared.
            If Not (String.IsNullOrEmpty(filter)) Then
                grdvShipmentLog.ActiveFilter.NonColumnFilter = filter
                crdvShipmentLog.ActiveFilter.NonColumnFilter = filter
            End If

            Cursor.Current = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Toggles the log between the grid view and the card view, carrying the first selected row
    ''' handle into the other view as its focused row. With nothing selected, the view does not
    ''' switch.
    ''' </summary>
    Private Sub bbiShipmentLogViews_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentLogViews.ItemClick
        Cursor.Current = Cursors.WaitCursor
        If grdShipmentLog.MainView Is grdvShipmentLog Then
            If Not (grdvShipmentLog.GetSelectedRows Is Nothing) AndAlso grdvShipmentLog.GetSelectedRows.Length > 0 Then
                Dim focusedIndex As Integer = grdvShipmentLog.GetSelectedRows.First

                grdShipmentLog.MainView = crdvShipmentLog
                crdvShipmentLog.FocusedRowHandle = focusedIndex
            End If
        Else
            If Not (crdvShipmentLog.GetSelectedRows Is Nothing) AndAlso crdvShipmentLog.GetSelectedRows.Length > 0 Then
                Dim focusedIndex As Integer = crdvShipmentLog.GetSelectedRows.First

                grdShipmentLog.MainView = grdvShipmentLog
                grdvShipmentLog.FocusedRowHandle = focusedIndex
            End If
        End If
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub crdvShipmentLog_FocusedRowChanged(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs) Handles crdvShipmentLog.FocusedRowChanged
        UpdateShortCodeVisibility()
    End Sub

    Private Sub crdvShipmentLog_RowCountChanged(ByVal sender As Object, ByVal e As EventArgs) Handles crdvShipmentLog.RowCountChanged
        UpdateShortCodeVisibility()
    End Sub

    ''' <summary>
    ''' Shows the short-code field of the card layout only when the focused record has a short code
    ''' after trimming. For example, a value of "  " trims to empty and hides the field. A negative
    ''' focused handle (no row, or a group row) leaves the visibility as it was.
    ''' </summary>
    Private Sub UpdateShortCodeVisibility()
        If layoutViewField_LayoutViewColumn1_28 Is Nothing Then Return
        If crdvShipmentLog.FocusedRowHandle >= 0 Then
            Dim record As WaybillRecord = TryCast(crdvShipmentLog.GetRow(crdvShipmentLog.FocusedRowHandle), WaybillRecord)

            If record IsNot Nothing Then
                Dim _ShortCode As String = If(String.IsNullOrEmpty(record.ShortCode), String.Empty, record.ShortCode.Trim)
                layoutViewField_LayoutViewColumn1_28.Visibility = If(String.IsNullOrEmpty(_ShortCode), LayoutVisibility.Never, LayoutVisibility.Always)
            Else
                layoutViewField_LayoutViewColumn1_28.Visibility = LayoutVisibility.Never
            End If
        End If

    End Sub

    Private Sub bbiShipmentLogShowColumnChooser_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentLogShowColumnChooser.ItemClick
        ' The column chooser only exists for the grid view, so the card view ignores this command.
        If grdShipmentLog.MainView Is grdvShipmentLog Then
            grdvShipmentLog.ShowCustomization()
        End If
    End Sub

    Private Sub bbiShipmentLogPrintList_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentLogPrintList.ItemClick
        ' Prints the log in landscape with a custom page header. The header handler must be
        ' attached before CreateDocument, which is what raises it.
        Dim link As PrintableComponentLink = New PrintableComponentLink(New PrintingSystem)
        link.Landscape = True
        link.Component = grdShipmentLog
        AddHandler link.CreateMarginalHeaderArea, AddressOf Link_CreateMarginalHeaderArea
        link.CreateDocument()
        link.ShowPreview()

    End Sub

    Private Sub bbiShipmentLogCommercialInvoice_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentLogCommercialInvoice.ItemClick
        Dim ShipmentFromLog As WaybillRecord = Nothing

        ' Reads the focused shipment from whichever log view is displayed. When no row is focused,
        ' nothing opens.
        If grdShipmentLog.MainView Is grdvShipmentLog Then
            ShipmentFromLog = grdvShipmentLog.GetFocusedRow
        Else
            ShipmentFromLog = crdvShipmentLog.GetFocusedRow
        End If

        If Not ShipmentFromLog Is Nothing Then
            ' The settings decide between the editable invoice form and a read-only report preview
            ' of the stored invoice.
            If SettingsService.GetSettings.AllowEditCommInvoice Then
                Using ShipmentCommercialInvoice As New frmCommercialInvoice
                    ShipmentCommercialInvoice.Waybill = ShipmentFromLog
                    ShipmentCommercialInvoice.ShowDialog(Me)
                End Using
            Else
                Dim CommercialInvoiceItems As List(Of CommInvoiceItemRecord) = Nothing
                Dim _CommercialInvoice As CommInvoiceRecord = Nothing

                ' CommercialInvoiceItems is handed to the lookup as Nothing and then passed on
                ' with the invoice to build the report. When no invoice is stored for the waybill,
                ' no preview opens.
                _CommercialInvoice = CommercialInvoiceService.GetByWaybillIDCommInvoiceRecord(ShipmentFromLog.ID, CommercialInvoiceItems)

                If Not (_CommercialInvoice Is Nothing) Then
                    Dim ShipmentCommercialInvoice As XtraReport = WaybillService.GetCommInvoiceReport(_CommercialInvoice, CommercialInvoiceItems)
                    ShipmentCommercialInvoice.ShowPreviewDialog()
                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Draws the printed page header: the print date and time right-aligned on the first line of
    ''' the header area, and below it the logo image at 10,30 with size 120 by 20.
    ''' </summary>
    Public Sub Link_CreateMarginalHeaderArea(ByVal sender As Object, ByVal e As CreateAreaEventArgs)

        Dim pageInfoBrick As PageInfoBrick = e.Graph.DrawPageInfo(PageInfo.DateTime, "", Color.Black, New RectangleF(0, 0, 100, 20), BorderSide.None)
        pageInfoBrick.LineAlignment = BrickAlignment.Far
        pageInfoBrick.Alignment = BrickAlignment.Far
        pageInfoBrick.AutoWidth = True

        Dim logo As Image = My.Resources.QuadetroLogo
        Dim resLogo As VisualBrick = e.Graph.DrawImage(logo, New Rectangle(10, 30, 120, 20))

        ' A transparent border keeps the image brick from drawing a frame around the logo.
        resLogo.BorderColor = Color.Transparent

    End Sub

    Private Sub bbiShipmentLogClearSearch_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentLogClearSearch.ItemClick
        Cursor.Current = Cursors.WaitCursor

        ' Resetting the search text fires the search handler with an empty string, which builds no
        ' filter. The explicit clears below are what actually remove the filters.
        beiShipmentLogSearchFor.EditValue = String.Empty

        grdvShipmentLog.ActiveFilter.Clear()
        crdvShipmentLog.ActiveFilter.Clear()

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub beiShipmentLogPeriod_EditValueChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles beiShipmentLogPeriod.EditValueChanged
        ' Ignored during the form's first load and when the period is cleared, so setting up the
        ' editors does not trigger queries.
        If _FirstLoad OrElse beiShipmentLogPeriod.EditValue Is Nothing Then Return

        Dim field As ShipmentLogSearchFieldPeriod = _ShipmentLogPeriodFields.Find(Function(Record) Record.Text.ToUpper = beiShipmentLogPeriod.EditValue.ToString.ToUpper)

        If Not (field Is Nothing) Then
            Dim dvDateFrom As Date
            Dim dvDateTo As Date

            Cursor.Current = Cursors.WaitCursor
            ' A custom period unlocks the two date editors and empties them. Loading then waits
            ' for the date handlers, which need both dates set.
            If field.IsCustom Then
                beiShipmentLogPeriodFromDate.Enabled = True
                beiShipmentLogPeriodToDate.Enabled = True

                beiShipmentLogPeriodFromDateEdit.AllowNullInput = DefaultBoolean.True
                beiShipmentLogPeriodToDateEdit.AllowNullInput = DefaultBoolean.True

                beiShipmentLogPeriodFromDate.EditValue = Nothing
                beiShipmentLogPeriodToDate.EditValue = Nothing

            Else
                beiShipmentLogPeriodFromDate.Enabled = False
                beiShipmentLogPeriodToDate.Enabled = False

                ' Preset periods count back one day more than their value, starting at midnight,
                ' and end at the current time. For example, a value of 7 on the 10th at 15:00
                ' loads from the 2nd at 00:00 to the 10th at 15:00.
                dvDateFrom = Now.Date.AddDays(-1 * field.Value + -1)
                dvDateTo = Now

                FillManifestedShipments(dvDateFrom, dvDateTo, False)
            End If
            Cursor.Current = Cursors.Default
        End If

    End Sub

    Private Sub bgwManifestedShipmentsRecords_DoWork(sender As Object, e As DoWorkEventArgs) Handles bgwManifestedShipmentsRecords.DoWork
        ' Same pattern as the pending-shipments worker: the whole three-day silent load runs on
        ' the UI thread via Invoke, and the page stays hidden until RunWorkerCompleted.
        Me.Invoke(New MethodInvoker(Sub()
                                        rpShipmentLog.Visible = False

                                        grdShipmentLog.SuspendLayout()

                                        Dim dvDateFrom As Date = Now.Date.AddDays(-3).Date
                                        Dim dvDateTo As Date = Now.Date

                                        FillManifestedShipments(dvDateFrom, dvDateTo, True)

                                        grdShipmentLog.ResumeLayout()
                                    End Sub))
    End Sub

    Private Sub bgwManifestedShipmentsRecords_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bgwManifestedShipmentsRecords.RunWorkerCompleted
        rpShipmentLog.Visible = True
        If e.Error IsNot Nothing Then
            ShowErrorMessage(e.Error.Message, ResourcesHelper.ClickToShipMessage)
        End If
    End Sub

    Private Sub FillTrackingRequests()
        ' Binds the tracking grid to the shared _TrackingRequests collection, and
        ' RefreshDataSource makes it show items added since the last binding.
        grdTrackingRequests.DataSource = _TrackingRequests
        grdTrackingRequests.RefreshDataSource()
    End Sub

    Private Sub btnAddQ1_Click(sender As Object, e As EventArgs) Handles btnAddQ1.Click
        AddWaybillTrackingInformation()
    End Sub

    Private Sub txtTrackWaybill_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTrackWaybill.KeyDown
        ' Enter adds the typed waybill the same way as the add button.
        If e.KeyCode = Keys.Enter Then AddWaybillTrackingInformation()
    End Sub

    Private Sub txtTrackWaybill_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTrackWaybill.KeyPress
        NumericTextBox(txtTrackWaybill, e, False)
    End Sub
End Class
