' Connects the Shipment Entry ribbon buttons and the shipment grid on the main form to shipment
' actions such as rating, printing, manifesting, deleting, importing, exporting and bulk updates,
' most of which are form methods that these handlers forward to. The grid's MouseDown stores the
' click point in _MouseHitPoint, and the later DoubleClick uses that point to decide whether a row
' was hit, so MouseDown must run first. A right-click builds a fresh context menu for the clicked
' row. Each menu item is enabled from the logged-in user's permission list, and the commercial
' invoice item also depends on whether the row's product is dutiable. Dialogs that can change
' waybills are followed by FillPendingShipments so that the grid shows the stored state.
Imports Elsazo.ClientApps.ClickToShip.Application.PresentationEntities
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Entities
Imports Elsazo.ClientApps.ClickToShip.Lib.Enums
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.Helpers
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraPrinting
Imports System.Drawing.Printing

Partial Public Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    '*variables*


    '*Ribbon-Shipment Entry*
    'Ribbon-Shipment Entry-Print group
    Private Sub bbiShipmentEntryCalculateRate_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentEntryCalculateRate.ItemClick
        Me.CalculateRate()
    End Sub
    Private Sub bbiShipmentEntryPrint_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentEntryPrint.ItemClick
        ' The button stays disabled while the print call runs and is re-enabled afterwards; True
        ' selects printing, and the preview handler passes False to the same method.
        Me.bbiShipmentEntryPrint.Enabled = False

        Me.PrintOrPreviewShipmentWaybill(Me.grdvShipmentEntry, Nothing, True)

        Me.bbiShipmentEntryPrint.Enabled = True
    End Sub
    Private Sub bbiShipmentEntryPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentEntryPreview.ItemClick
        Me.bbiShipmentEntryPreview.Enabled = False

        Me.PrintOrPreviewShipmentWaybill(Me.grdvShipmentEntry, Nothing, False)

        Me.bbiShipmentEntryPreview.Enabled = True
    End Sub
    Private Sub bbiShipmentEntryScanToPrint_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentEntryScanToPrint.ItemClick
        ' An empty string from DefaultProductsValidation means the defaults are usable; otherwise
        ' the errors are listed, the defaults screen is opened so they can be corrected, and the
        ' scan dialog is not shown.
        Dim ErrorMessage As String = Me.DefaultProductsValidation
        If Not String.IsNullOrEmpty(ErrorMessage) = True Then
            MessageBox.Show(Me, String.Format("{0}{1}{2}", ResourcesHelper.ConsiderFollowingErrorsMessage, vbNewLine, ErrorMessage), ResourcesHelper.ClickToShipMessage, MessageBoxButtons.OK, MessageBoxIcon.Error)

            Me.ShowShipmentDefaults()

            Exit Sub
        End If

        Using frmScannedDocument As New frmScanToPrint()
            frmScannedDocument.ShowDialog(Me)
        End Using

        ' Reloads the pending list after the modal dialog closes so that shipments handled while
        ' scanning appear in the grid.
        Me.FillPendingShipments()
    End Sub
    Private Sub bbiShipmentEntryPrintInvoices_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentEntryPrintInvoices.ItemClick
        ' GetSelectedRows returns row handles; each handle is resolved to its bound WaybillRecord.
        ' With no selection an empty list is passed to the progress form.
        Dim SelectedRows As Int32() = Me.grdvShipmentEntry.GetSelectedRows()
        Dim Waybills As New List(Of DataEntities.WaybillRecord)
        For Each Row As Int32 In SelectedRows
            Waybills.Add(DirectCast(Me.grdvShipmentEntry.GetRow(Row), DataEntities.WaybillRecord))
        Next

        Using frmPrintingInvoicesProgress As New frmPrintingInvoicesProgress(Me, Waybills)
            frmPrintingInvoicesProgress.Execute(True)
        End Using
    End Sub
    Private Sub bbiShipmentEntryDelete_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentEntryDelete.ItemClick
        Me.DeleteShipments()
    End Sub
    Private Sub bbiShipmentEntryImportData_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentEntryImportData.ItemClick
        Me.ImportShipments()
    End Sub

    'Ribbon-Shipment Entry-Manifest group
    Private Sub bbiShipmentEntryManifest_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentEntryManifest.ItemClick
        Me.ManifestShipments(False, "")
    End Sub
    Private Sub bbiShipmentEntryManifestToFile_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentEntryManifestToFile.ItemClick
        ' InternetGetConnectedState is the Windows Internet API check; Flags receives its
        ' connection flags and is not used further.
        Dim Flags As Integer = 0
        Dim IsConnectionAvailable As Boolean = InternetGetConnectedState(Flags, 0)
        Dim IsNetworkConnected As Boolean = Nothing
        ' The server test runs only when a connection exists; otherwise IsNetworkConnected keeps
        ' its initial value, False.
        If IsConnectionAvailable = True Then
            IsNetworkConnected = SettingsService.TestNetworkConnection
        End If
        ' Manifesting to a file is refused when the machine is online and the network test passes,
        ' so the file route is only used offline.
        If IsConnectionAvailable = True AndAlso IsNetworkConnected = True Then
            ShowErrorMessage(ResourcesHelper.ManifestToFileMessage, ResourcesHelper.ClickToShipMessage)
        Else
            Me.svdMain.DefaultExt = ".xml"
            Me.svdMain.Filter = "XML Files|*.xml"
            Me.svdMain.InitialDirectory = "C:\"
            If Me.svdMain.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ' True with a path selects file output; the plain Manifest button passes False and
                ' an empty path.
                Me.ManifestShipments(True, Me.svdMain.FileName.Trim)
            End If
        End If
    End Sub

    'Ribbon-Shipment Entry-Manage group
    Private Sub bbiShipmentEntryRefresh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentEntryRefresh.ItemClick
        Me.FillPendingShipments()
    End Sub
    Private Sub bbiShipmentEntrySelectAll_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentEntrySelectAll.ItemClick
        Cursor.Current = Cursors.WaitCursor

        bbiShipmentEntrySelectAll.Enabled = False
        ' _SelectAll tracks the button's own state, not the grid's: the first click selects every
        ' row and switches the caption to UnselectAll, and the next click unselects each selected
        ' handle and switches it back.
        _SelectAll = Not _SelectAll
        Dim Resources As New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        If _SelectAll = False Then
            Dim RowsSelected As Int32() = Me.grdvShipmentEntry.GetSelectedRows()
            For Each i As Int32 In RowsSelected
                Me.grdvShipmentEntry.UnselectRow(i)
            Next
            Me.bbiShipmentEntrySelectAll.Caption = Resources.GetString("SelectAll")
        Else
            Me.grdvShipmentEntry.SelectAll()
            Me.bbiShipmentEntrySelectAll.Caption = Resources.GetString("UnselectAll")
        End If
        Me.bbiShipmentEntrySelectAll.Enabled = True
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub bbiShipmentEntryShowColumnChooser_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentEntryShowColumnChooser.ItemClick
        Me.grdvShipmentEntry.ShowCustomization()
    End Sub

    Private Sub rpgShipmentEntryEditingTools_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgShipmentEntryEditingTools.CaptionButtonClick
        'show shipment defaults
        Me.ShowShipmentDefaults()
    End Sub
    Private Sub bbiShipmentEntryExportData_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentEntryExportData.ItemClick
        Me.ExportData(Of WaybillRecordView)(Enums.ExportTypeEnum.Waybills, Me.grdvShipmentEntry, "Waybills")
    End Sub

    Private Sub grdvShipmentEntry_DoubleClick(sender As Object, e As EventArgs) Handles grdvShipmentEntry.DoubleClick
        ' When no user is logged in the permission check is skipped and editing proceeds.
        If LoggedInUser IsNot Nothing AndAlso LoggedInUser.Permissions.Find(Function(Record) Record.Permission_ID = [Lib].Enums.PermissionEnum.Able_to_edit_an_existing_shipment).Checked = False Then
            Exit Sub
        End If

        ' Uses the point saved by the last MouseDown, because the DoubleClick event args carry no
        ' coordinates.
        Dim HitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = Me.grdvShipmentEntry.CalcHitInfo(_MouseHitPoint)
        If HitInfo IsNot Nothing And HitInfo.InRow Then
            Me.EditShipment()
        End If
    End Sub
    Private Sub grdvShipmentEntry_MouseDown(sender As Object, e As MouseEventArgs) Handles grdvShipmentEntry.MouseDown
        ' Saved for grdvShipmentEntry_DoubleClick, which tests whether this point falls on a row.
        _MouseHitPoint = New Point(e.X, e.Y)

        Dim View As DevExpress.XtraGrid.Views.Grid.GridView = DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        If View Is Nothing Then
            Exit Sub
        End If

        Dim HitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = View.CalcHitInfo(New Point(e.X, e.Y))
        ' Only a right-click on a data row opens the menu. The previously focused row is
        ' unselected and the clicked row is focused and selected, so the menu acts on it; other
        ' rows selected earlier stay selected.
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso HitInfo.InRow AndAlso View.IsGroupRow(HitInfo.RowHandle) = False Then
            View.UnselectRow(View.FocusedRowHandle)
            View.FocusedRowHandle = HitInfo.RowHandle
            View.SelectRow(HitInfo.RowHandle)

            Dim Resources As New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
            ' The menu is built anew on every right-click so that enabled states reflect the
            ' current user, row and offline state.
            Dim ContextMenu As New DevExpress.XtraGrid.Menu.ViewMenu(View)

            ' Each item's Tag holds the grid view so its handler can find the grid; the email
            ' notifications item gets no Tag.
            Dim MenuOptionEdit As New DevExpress.Utils.Menu.DXMenuItem(Resources.GetString("ShipmentEntryGridMenuOptionEdit"), New EventHandler(AddressOf Me.EditShipment))
            MenuOptionEdit.Tag = View

            Dim MenuOptionDuplicate As New DevExpress.Utils.Menu.DXMenuItem(Resources.GetString("ShipmentEntryGridMenuOptionDuplicate"), New EventHandler(AddressOf Me.DuplicateShipments))
            MenuOptionDuplicate.Tag = View

            Dim MenuOptionDelete As New DevExpress.Utils.Menu.DXMenuItem(Resources.GetString("ShipmentEntryGridMenuOptionDelete"), New EventHandler(AddressOf Me.DeleteShipments))
            MenuOptionDelete.Tag = View

            Dim MenuOptionPrint As New DevExpress.Utils.Menu.DXMenuItem(Resources.GetString("ShipmentEntryGridMenuOptionPrint"), New EventHandler(AddressOf Me.ContextMenuPrintShipment))
            MenuOptionPrint.Tag = View

            Dim MenuOptionPreview As New DevExpress.Utils.Menu.DXMenuItem(Resources.GetString("ShipmentEntryGridMenuOptionPreview"), New EventHandler(AddressOf Me.ContextMenuPreviewShipment))
            MenuOptionPreview.Tag = View

            Dim MenuOptionSchedulePickup As New DevExpress.Utils.Menu.DXMenuItem(Resources.GetString("ShipmentEntryGridMenuOptionSchedulePickup"), New EventHandler(AddressOf Me.SchedulePickup))
            MenuOptionSchedulePickup.Tag = View

            Dim MenuOptionManifestShipment As New DevExpress.Utils.Menu.DXMenuItem(Resources.GetString("ShipmentEntryGridMenuOptionManifestShipment"), New EventHandler(AddressOf Me.ManifestShipmentsContextMenu))
            MenuOptionManifestShipment.Tag = View

            Dim MenuOptionCopyCellContents As New DevExpress.Utils.Menu.DXMenuItem(Resources.GetString("ShipmentEntryGridMenuOptionCopyCellContents"), New EventHandler(AddressOf Me.GetSelectedCellOnClipboardShipmentEntry))
            MenuOptionCopyCellContents.Tag = View

            Dim MenuOptionCommercialInvoice As New DevExpress.Utils.Menu.DXMenuItem(Resources.GetString("ShipmentEntryGridMenuOptionCommercialInvoice"), New EventHandler(AddressOf Me.ShowCommercialInvoice))
            MenuOptionCommercialInvoice.Tag = View

            Dim MenuOptionEmailNotifications As New DevExpress.Utils.Menu.DXMenuItem(Resources.GetString("ShipmentEntryGridMenuOptionEmailNotifications"), New EventHandler(AddressOf Me.BulkUpdate))

            ' The commercial invoice item is enabled only for a dutiable row. A company product
            ' type record for the destination, product group and product marks the row dutiable;
            ' failing that, the product's own flag decides. Example: record Dutiable False and
            ' product Dutiable True gives dutiable.
            Dim IsDutiable As Boolean = False
            Dim Row As DataEntities.WaybillRecord = Nothing
            Row = DirectCast(Me.grdvShipmentEntry.GetFocusedRow, DataEntities.WaybillRecord)
            If Row IsNot Nothing Then
                ' Product codes are matched case-insensitively; with no matching product, or a
                ' missing destination or product code, the row counts as not dutiable.
                Dim Product As DataEntities.ProductRecord = _Products.Find(Function(SelectedProduct) String.Compare(SelectedProduct.Product_Code, Row.Product, True) = 0)

                Dim Dutiable As Boolean = False
                If String.IsNullOrEmpty(Row.Dest_Code) = False AndAlso String.IsNullOrEmpty(Row.Product) = False AndAlso Product IsNot Nothing Then
                    Dim CustomerCountryProduct As CompanyProductTypeRecord = LookupListsService.GetCompanyProductTypeRecord(Row.Dest_Code, Row.Product_Group, Row.Product)
                    If CustomerCountryProduct IsNot Nothing AndAlso CustomerCountryProduct.Dutiable = True Then
                        Dutiable = True
                    Else
                        If Product.Dutiable = True Then
                            Dutiable = True
                        End If
                    End If
                End If

                If Dutiable = True Then
                    IsDutiable = True
                End If
            End If

            MenuOptionCommercialInvoice.Enabled = IsDutiable

            If LoggedInUser IsNot Nothing Then
                MenuOptionEdit.Enabled = LoggedInUser.Permissions.Find(Function(Record) Record.Permission_ID = [Lib].Enums.PermissionEnum.Able_to_edit_an_existing_shipment).Checked
                MenuOptionEmailNotifications.Enabled = LoggedInUser.Permissions.Find(Function(Record) Record.Permission_ID = [Lib].Enums.PermissionEnum.Able_to_edit_an_existing_shipment).Checked
                MenuOptionDuplicate.Enabled = LoggedInUser.Permissions.Find(Function(Record) Record.Permission_ID = [Lib].Enums.PermissionEnum.Able_to_duplicate_shipments).Checked
                MenuOptionDelete.Enabled = LoggedInUser.Permissions.Find(Function(Record) Record.Permission_ID = [Lib].Enums.PermissionEnum.Able_to_delete_an_existing_shipment).Checked
                ' Replaces the value set above when a user is logged in: the item needs the
                ' delete-shipment permission as well as a dutiable row.
                MenuOptionCommercialInvoice.Enabled = LoggedInUser.Permissions.Find(Function(Record) Record.Permission_ID = [Lib].Enums.PermissionEnum.Able_to_delete_an_existing_shipment).Checked AndAlso IsDutiable
                MenuOptionPrint.Enabled = LoggedInUser.Permissions.Find(Function(Record) Record.Permission_ID = [Lib].Enums.PermissionEnum.Able_to_print_shipments).Checked
                MenuOptionPreview.Enabled = LoggedInUser.Permissions.Find(Function(Record) Record.Permission_ID = [Lib].Enums.PermissionEnum.Able_to_preview_shipments).Checked
                MenuOptionSchedulePickup.Enabled = LoggedInUser.Permissions.Find(Function(Record) Record.Permission_ID = [Lib].Enums.PermissionEnum.Able_to_submit_pickup).Checked 'Schedule Pickup
                MenuOptionManifestShipment.Enabled = LoggedInUser.Permissions.Find(Function(Record) Record.Permission_ID = [Lib].Enums.PermissionEnum.Able_to_manifest_waybills_online).Checked 'Manifest Shipments
                ' Sets the email notifications item a second time; this bulk-update permission
                ' overrides the edit permission assigned above.
                MenuOptionEmailNotifications.Enabled = LoggedInUser.Permissions.Find(Function(Record) Record.Permission_ID = [Lib].Enums.PermissionEnum.Able_to_use_the_bulk_Update_feature).Checked 'Send Email Notifications
            End If

            ' Offline mode disables pickup scheduling whatever the user's permissions.
            If IsOffline = True Then
                MenuOptionSchedulePickup.Enabled = False
            End If

            ContextMenu.Items.Add(MenuOptionEdit)
            ContextMenu.Items.Add(MenuOptionDuplicate)
            ContextMenu.Items.Add(MenuOptionDelete)
            ContextMenu.Items.Add(MenuOptionCommercialInvoice)
            ContextMenu.Items.Add(MenuOptionEmailNotifications)
            ContextMenu.Items.Add(MenuOptionPrint)
            ContextMenu.Items.Add(MenuOptionPreview)

            ' Indices refer to items already added: 4 is email notifications, 5 print and 6
            ' preview, so separators fall before those three. Reordering the Add calls moves the
            ' separators to other items.
            ContextMenu.Items(4).BeginGroup = True
            ContextMenu.Items.Add(MenuOptionSchedulePickup)

            ContextMenu.Items(5).BeginGroup = True
            ContextMenu.Items.Add(MenuOptionManifestShipment)

            ContextMenu.Items(6).BeginGroup = True
            ContextMenu.Items.Add(MenuOptionCopyCellContents)

            ' HitPoint is in the view's coordinates, which is where the menu opens.
            ContextMenu.Show(HitInfo.HitPoint)
        End If
    End Sub
    Private Sub grdvShipmentEntry_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles grdvShipmentEntry.KeyDown
        ' Insert adds, Enter edits and Delete removes, each gated by its permission. When
        ' permission is denied the method exits with Handled left False, so the grid processes the
        ' key normally.
        Select Case e.KeyCode
            Case Keys.Insert
                If LoggedInUser IsNot Nothing AndAlso LoggedInUser.Permissions.Find(Function(Record) Record.Permission_ID = [Lib].Enums.PermissionEnum.Able_to_add_new_shipment).Checked = False Then
                    Exit Sub
                End If
                Me.NewShipment()
                e.Handled = True
            Case Keys.Enter
                If LoggedInUser IsNot Nothing AndAlso LoggedInUser.Permissions.Find(Function(Record) Record.Permission_ID = [Lib].Enums.PermissionEnum.Able_to_edit_an_existing_shipment).Checked = False Then
                    Exit Sub
                End If
                Me.EditShipment()
                e.Handled = True
            Case Keys.Delete
                If LoggedInUser IsNot Nothing AndAlso LoggedInUser.Permissions.Find(Function(Record) Record.Permission_ID = [Lib].Enums.PermissionEnum.Able_to_delete_an_existing_shipment).Checked = False Then
                    Exit Sub
                End If
                Me.DeleteShipments()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Called from the context menu through an EventHandler even though it takes no parameters,
    ''' which Visual Basic's relaxed delegate conversion allows. It does nothing when no rows are
    ''' selected.
    ''' </summary>
    Private Sub BulkUpdate()
        Dim Selected As Int32 = Me.grdvShipmentEntry.SelectedRowsCount
        If Selected = 0 Then
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor

        Dim Waybills As New List(Of WaybillRecord)
        Dim SelectedRows As Int32() = Me.grdvShipmentEntry.GetSelectedRows()
        For Each SelectedRow As Int32 In SelectedRows
            ' Grid rows are WaybillRecordView objects here, converted to WaybillRecord for the
            ' bulk update form.
            Waybills.Add(Helpers.ConvertToWaybillRecord(DirectCast(Me.grdvShipmentEntry.GetRow(SelectedRow), WaybillRecordView)))
        Next

        Using frmBulk As New frmBulkUpdate()
            frmBulk.Waybills = Waybills
            frmBulk.ShowDialog(Me)
        End Using

        ' Refreshes the grid after the modal form closes, since the bulk update may have changed
        ' the waybills shown; the wait cursor is reset only after this reload.
        Me.FillPendingShipments()

        Cursor.Current = Cursors.Default
    End Sub

End Class
