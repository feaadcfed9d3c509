' Handles the ribbon commands and grid events of the main form for two grids: the address book
' (grdvAddressBook) and the pending shipments (grdvShipmentEntry). Address book actions either
' filter the grid in place or run a dialog, and successful changes are followed by FillAddressBook
' so the grid matches the stored data. Shipment actions call WaybillService or a form, then
' refresh the grid through FillPendingShipments and the system information through
' FillSystemInformation. Edit, delete, add and ship-to actions are gated by the Checked flag of
' the matching entry in LoggedInUser.Permissions, and those checks are skipped when LoggedInUser
' is Nothing. The _MouseHitPoint field carries the last mouse-down position from the MouseDown
' handler to the DoubleClick handler.
#Region "Imports"

Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Application.PresentationEntities
Imports Elsazo.ClientApps.Lib.Framework
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.XtraPrinting
Imports System.Text
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraReports.UserDesigner
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Base
Imports System.ComponentModel

#End Region

Partial Public Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Delcarations"

#End Region

#Region "AddressBook Control"

    Private Sub bbiAddressBookImport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddressBookImport.ItemClick
        ' The grid is reloaded only when the import dialog closes with OK; a cancelled import
        ' leaves the current rows untouched.
        Using _Form As New AddressBookImportForm()
            If _Form.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                FillAddressBook()
            End If
        End Using
    End Sub

    Private Sub bbiAddressBookExport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddressBookExport.ItemClick
        ' Exports the rows of grdvAddressBook as AddressBookFlatRecord items, using the Addresses
        ' export type and "Addresses" as the name passed to ExportData.
        ExportData(Of ClickToShip.Lib.BusinessEntities.AddressBookFlatRecord)(Enums.ExportTypeEnum.Addresses, grdvAddressBook, "Addresses")
    End Sub

    Private Sub bbiAddressBookRefreshView_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddressBookRefreshView.ItemClick
        Cursor.Current = Cursors.WaitCursor
        ' Resets the search to its default state, which is the first entry of
        ' _AddressBookSearchByFields with an empty search text, before reloading.
        beiAddressBookSearchBy.EditValue = _AddressBookSearchByFields(0).Text
        beiAddressBookSearchFor.EditValue = String.Empty
        grdvAddressBook.ActiveFilter.Clear()
        FillAddressBook()
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Filters the address book grid on the field chosen in beiAddressBookSearchBy; it does nothing
    ''' when no field is chosen or the chosen text matches no entry.
    ''' </summary>
    Private Sub SeachAddresses(SearchValue As String)
        If beiAddressBookSearchBy.EditValue Is Nothing OrElse beiAddressBookSearchBy.EditValue.ToString.Trim = String.Empty Then
            Exit Sub
        End If
        ' Both sides are upper-cased, so the match against the search-by list ignores case.
        Dim _SearchByItem As AddressBookSearchByItem = _AddressBookSearchByFields.Find(Function(Record) Record.Text.ToUpper = beiAddressBookSearchBy.EditValue.ToString.ToUpper)

        If _SearchByItem Is Nothing Then
            Exit Sub
        End If
        grdvAddressBook.Columns(0).FilterMode = ColumnFilterMode.DisplayText
        If String.IsNullOrEmpty(SearchValue) Then
            grdvAddressBook.ActiveFilter.Clear()
        Else
            ' Builds a substring match with embedded single quotes doubled; for example, a
            ' PropertyName of City and the search text O'Neil give the filter City LIKE
            ' '%O''Neil%'.
            grdvAddressBook.ActiveFilter.NonColumnFilter = String.Format("{0}{1}{2}", _SearchByItem.PropertyName, " LIKE ", "'%" + SearchValue.Replace("'", "''") + "%'")
        End If
    End Sub


    ''' <summary>
    ''' Uses EditValueChanging rather than EditValueChanged so the filter follows each keystroke,
    ''' reading e.NewValue because the editor still holds the old value at this point.
    ''' </summary>
    Private Sub beiAddressBookSearchForEdit_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles beiAddressBookSearchForEdit.EditValueChanging
        Dim _SearchValue As String = String.Empty
        If e.NewValue IsNot Nothing Then
            _SearchValue = e.NewValue.ToString.Trim
        End If
        SeachAddresses(_SearchValue)
    End Sub

    Private Sub bbiAddressBookClearSearch_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddressBookClearSearch.ItemClick
        grdvAddressBook.ActiveFilter.Clear()
        beiAddressBookSearchFor.EditValue = String.Empty
    End Sub

    Private Sub bbiAddressBookBackup_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddressBookBackup.ItemClick
        Using _Form As New frmSendAddressBookCallDialog(Me)
            _Form.Execute(True, False)
        End Using
    End Sub

    Private Sub bbiAddressBookRestore_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddressBookRestore.ItemClick
        ' The user confirms first and only then enters the reference; nothing is restored unless
        ' IsGUID accepts that entry.
        If MessageBox.Show(ResourcesHelper.AddressBookRestoreConfirmationMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Dim _ReferenceEntry As String = InputBox(ResourcesHelper.AddressBookReferenceEntryMessage, ResourcesHelper.ClickToShipMessage)
            If IsGUID(_ReferenceEntry) Then
                Dim _ReferenceGuid As Guid = New System.Guid(_ReferenceEntry)
                Dim _AddressBookCallSuccessfully As Boolean = False
                Using _Form As New frmGetAddressBookCallDialog(Me, _ReferenceGuid)
                    If _Form.Execute(True, False) Then
                        _AddressBookCallSuccessfully = True
                    End If
                End Using
                If _AddressBookCallSuccessfully Then
                    ' _Restart is set before Application.Restart, because the restart closes this
                    ' form and its closing code runs after this line.
                    _Restart = True
                    System.Windows.Forms.Application.Restart()
                End If
            End If
        End If
    End Sub


    Private Sub bbiAddressBookShowColumnChooser_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddressBookShowColumnChooser.ItemClick
        grdvAddressBook.ShowCustomization()
    End Sub

    Private Sub grdvAddressBook_MouseDown(sender As Object, e As MouseEventArgs) Handles grdvAddressBook.MouseDown
        ' Stored because the DoubleClick event carries no coordinates; grdvAddressBook_DoubleClick
        ' hit-tests this point.
        _MouseHitPoint = New Point(e.X, e.Y)
        Dim view As GridView = DirectCast(sender, GridView)
        If view IsNot Nothing Then
            Dim _HitInfo As GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))

            ' Only a right click on a data row opens the menu; group rows and empty space are
            ' ignored.
            If e.Button = MouseButtons.Right And _HitInfo.InRow And view.IsGroupRow(_HitInfo.RowHandle) = False Then
                ' Moves focus and selection to the clicked row so Edit and Ship To act on it; rows
                ' selected earlier, other than the old focused row, stay selected, so Delete from
                ' this menu removes all of them.
                view.UnselectRow(view.FocusedRowHandle)
                view.FocusedRowHandle = _HitInfo.RowHandle
                view.SelectRow(_HitInfo.RowHandle)

                Dim _Menu As New ViewMenu(view)
                Dim _ResourceManager As New ComponentModel.ComponentResourceManager(GetType(frmMain))


                ' The handlers ignore the sender and the Tag; each called method works from the
                ' focused or selected rows of grdvAddressBook.
                Dim _MenuOptionEdit As New DevExpress.Utils.Menu.DXMenuItem(_ResourceManager.GetString("AddressBookGridMenuOptionEdit"), New EventHandler(Sub() EditAddressBook()))
                _MenuOptionEdit.Tag = view

                Dim _MenuOptionDelete As New DevExpress.Utils.Menu.DXMenuItem(_ResourceManager.GetString("AddressBookGridMenuOptionDelete"), New EventHandler(Sub() DeleteAddressBookRecords()))
                _MenuOptionDelete.Tag = view


                Dim _MenuOptionShipTo As New DevExpress.Utils.Menu.DXMenuItem(_ResourceManager.GetString("AddressBookGridMenuOptionShipTo"), New EventHandler(Sub() AddressBookShipTo()))
                _MenuOptionShipTo.Tag = view

                ' Without a logged-in user no item is disabled, so all three menu options stay
                ' usable.
                If LoggedInUser IsNot Nothing Then
                    _MenuOptionEdit.Enabled = LoggedInUser.Permissions.Find(Function(Record) Record.Permission_ID = Convert.ToInt32([Lib].Enums.PermissionEnum.Able_to_edit_an_existing_Address_Book)).Checked
                    _MenuOptionDelete.Enabled = LoggedInUser.Permissions.Find(Function(Record) Record.Permission_ID = Convert.ToInt32([Lib].Enums.PermissionEnum.Able_to_delete_an_existing_Address_Book)).Checked
                    _MenuOptionShipTo.Enabled = LoggedInUser.Permissions.Find(Function(Record) Record.Permission_ID = Convert.ToInt32([Lib].Enums.PermissionEnum.Able_to_add_new_shipment)).Checked
                End If
                _Menu.Items.Add(_MenuOptionEdit)
                _Menu.Items.Add(_MenuOptionDelete)
                _Menu.Items.Add(_MenuOptionShipTo)

                ' Items(2) is the Ship To option, so a separator is drawn between it and the two
                ' editing options.
                _Menu.Items(2).BeginGroup = True
                _Menu.Show(_HitInfo.HitPoint)
            End If
        End If
    End Sub


    Private Sub grdvAddressBook_DoubleClick(sender As Object, e As EventArgs) Handles grdvAddressBook.DoubleClick
        If LoggedInUser IsNot Nothing Then
            ' Double-click editing needs the same permission as the Edit option of the context
            ' menu.
            If LoggedInUser.Permissions.Find(Function(Record) Record.Permission_ID = Convert.ToInt32([Lib].Enums.PermissionEnum.Able_to_edit_an_existing_Address_Book)).Checked = False Then
                Exit Sub
            End If
        End If
        Dim _HitInfo As GridHitInfo = grdvAddressBook.CalcHitInfo(_MouseHitPoint)
        If _HitInfo IsNot Nothing And _HitInfo.InRow Then
            EditAddressBook()
        End If
    End Sub

    Private Sub grdvAddressBook_KeyDown(sender As Object, e As KeyEventArgs) Handles grdvAddressBook.KeyDown

        ' Insert, Delete and Enter are shortcuts for add, delete and edit; e.Handled is set only
        ' when the action runs, so a key whose permission is not checked falls through to the
        ' grid's own handling.
        Select Case e.KeyCode
            Case Keys.Insert
                If LoggedInUser IsNot Nothing Then
                    If LoggedInUser.Permissions.Find(Function(Record) Record.Permission_ID = Convert.ToInt32([Lib].Enums.PermissionEnum.Able_to_add_new_Address_Book)).Checked = False Then
                        Exit Sub
                    End If
                End If
                AddAddressBook()
                e.Handled = True
            Case Keys.Delete
                If LoggedInUser IsNot Nothing Then
                    If LoggedInUser.Permissions.Find(Function(Record) Record.Permission_ID = Convert.ToInt32([Lib].Enums.PermissionEnum.Able_to_delete_an_existing_Address_Book)).Checked = False Then
                        Exit Sub
                    End If
                End If
                DeleteAddressBookRecords()
                e.Handled = True
            Case Keys.Enter
                If LoggedInUser IsNot Nothing Then
                    If LoggedInUser.Permissions.Find(Function(Record) Record.Permission_ID = Convert.ToInt32([Lib].Enums.PermissionEnum.Able_to_edit_an_existing_Address_Book)).Checked = False Then
                        Exit Sub
                    End If
                End If
                EditAddressBook()
                e.Handled = True
        End Select

    End Sub


    ''' <summary>
    ''' Deletes every selected address book row after confirmation; the confirmation defaults to No,
    ''' and nothing happens when no row is selected.
    ''' </summary>
    Private Sub DeleteAddressBookRecords()
        Dim _SelectedRows() As Integer = grdvAddressBook.GetSelectedRows()

        If _SelectedRows.Length = 0 Then
            Exit Sub
        End If
        If MessageBox.Show(Me, ResourcesHelper.DeletetionConfirmationMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Dim _Errors As String = String.Empty
        Dim _Records As New List(Of BusinessEntities.AddressBookFlatRecord)
        For Each _Row As Integer In _SelectedRows
            ' GetRow maps each selected row handle to the AddressBookFlatRecord bound to that row.
            Dim _AddressBookRecord As BusinessEntities.AddressBookFlatRecord = grdvAddressBook.GetRow(_Row)
            _Records.Add(_AddressBookRecord)
        Next
        Using _Form As New frmDeleteAddressBookRecordsCallDialog(Me, _Records)
            ' The deletion runs inside the call dialog, which reports per-record failures through
            ' DeletionErrors instead of stopping at the first one.
            _Form.Execute(True, False)
            _Errors = _Form.DeletionErrors
        End Using
        ' The grid is reloaded before any errors are shown, so rows that were deleted disappear
        ' even when others failed.
        FillAddressBook()
        If String.IsNullOrEmpty(_Errors) = False Then
            ShowErrorMessage(_Errors, ResourcesHelper.ClickToShipMessage)
        End If
    End Sub


    Private Sub bgwAddressBookRecords_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bgwAddressBookRecords.RunWorkerCompleted
        ' Shows the ribbon page again whether the load succeeded or not; it was hidden in DoWork.
        rpAddressBook.Visible = True
        If e.Error IsNot Nothing Then
            ShowErrorMessage(e.Error.Message, ResourcesHelper.ClickToShipMessage)
        End If
    End Sub

    Private Sub bgwAddressBookRecords_DoWork(sender As Object, e As DoWorkEventArgs) Handles bgwAddressBookRecords.DoWork
        ' All the work is marshalled back to the UI thread with Invoke, because FillAddressBook
        ' and the layout calls touch controls; the worker thread only waits for it to finish.
        Me.Invoke(New MethodInvoker(Sub()
                                        rpAddressBook.Visible = False
                                        grdAddressBook.SuspendLayout()
                                        FillAddressBook()
                                        grdAddressBook.ResumeLayout()
                                    End Sub))
    End Sub

#End Region

#Region "Pending Shipment"

    Public Sub FillPendingShipments()
        ' Each pending WaybillRecord is converted to a WaybillRecordView by
        ' Helpers.ConvertToWaybillRecordView, and the resulting list becomes the new data source
        ' of the grid.
        Dim _Records As List(Of WaybillRecordView) = WaybillService.GetAllPendingWaybillRecords().ConvertAll(New Converter(Of WaybillRecord, WaybillRecordView)(AddressOf Helpers.ConvertToWaybillRecordView))
        grdShipmentEntry.DataSource = _Records
        grdShipmentEntry.RefreshDataSource()
    End Sub

    Public Sub NewShipment()
        Using _Form As New ShipmentEntryForm()
            If _Form.ShowNew() Then
                FillPendingShipments()
                FillSystemInformation()
            End If
        End Using
    End Sub

    Public Sub EditShipment()
        ' GetFocusedRow returns Nothing when no row is focused, and in that case nothing happens.
        Dim _Waybill As WaybillRecord = grdvShipmentEntry.GetFocusedRow()
        If _Waybill IsNot Nothing Then

            'Printed shipments can not be edited 
            If _Waybill.PrintedFlag = [Lib].Enums.PrintedFlag.Printed Then
                ' A printed shipment is never opened for editing; the user may only start a new
                ' shipment instead, and the prompt defaults to No.
                If MessageBox.Show(Me, ResourcesHelper.PrintedShipmentCannotBeModifiedCreateNewOneConfirmationMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    NewShipment()
                End If
                Exit Sub
            End If

            Using _Form As New ShipmentEntryForm()
                ' The grid and system information are refreshed only when ShowEdit reports a saved
                ' change.
                If _Form.ShowEdit(_Waybill.ID, grdvShipmentEntry.FocusedRowHandle) Then
                    FillPendingShipments()
                    FillSystemInformation()
                End If

            End Using
        End If
        _Waybill = Nothing
    End Sub

    ''' <summary>
    ''' Deletes selected shipments after confirmation; rows that are not eligible are dropped
    ''' silently, and without any candidates no prompt is shown.
    ''' </summary>
    Public Sub DeleteShipments()
        Dim _DeleteCandidates As List(Of WaybillRecord) = New List(Of WaybillRecord)
        Dim _WayBill As WaybillRecord = Nothing
        For Each _Row As Integer In grdvShipmentEntry.GetSelectedRows()
            _WayBill = grdvShipmentEntry.GetRow(_Row)
            ' Prepaid-range waybills are never deleted here; other printed waybills are deleted
            ' only when the DeletingPrintedWaybills setting is on. For example, with the setting
            ' off, selecting one prepaid, one printed and one unprinted waybill deletes only the
            ' unprinted one.
            If _WayBill.RangeType <> [Lib].Enums.RangeType.Prepaid Then
                'chech app setting for allowing delete of printed waybills
                If _Settings.DeletingPrintedWaybills = True Then
                    _DeleteCandidates.Add(_WayBill)
                Else
                    ' skip printed waybills if setting is set to false
                    If _WayBill.PrintedFlag <> [Lib].Enums.PrintedFlag.Printed Then
                        _DeleteCandidates.Add(_WayBill)
                    End If
                End If
            End If
        Next

        If _DeleteCandidates.Count > 0 Then
            If MessageBox.Show(Me, ResourcesHelper.DeletetionConfirmationMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            ' The delete button stays disabled while the deletion and both refreshes run, which
            ' blocks a second delete from starting in the meantime.
            bbiShipmentEntryDelete.Enabled = False
            WaybillService.DeleteWaybillRecords(_DeleteCandidates)
            FillPendingShipments()
            FillSystemInformation()
            bbiShipmentEntryDelete.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Duplicates the selected shipments only if none of their accounts allows manual AWB number
    ''' entry and every account has enough stock in both ranges.
    ''' </summary>
    Public Sub DuplicateShipments()
        Dim _SelectedRows() As Integer = grdvShipmentEntry.GetSelectedRows()
        If _SelectedRows.Length = 0 Then
            Exit Sub
        End If

        Dim _DuplicateWaybills As List(Of WaybillRecord) = New List(Of WaybillRecord)

        For Each _Row As Integer In _SelectedRows
            Dim _ShipmentEntry As WaybillRecordView = grdvShipmentEntry.GetRow(_Row)
            _DuplicateWaybills.Add(_ShipmentEntry)
        Next

        ' Picks each waybill's account from its Payment_method: "P" takes Shpr_Acct_No, "C" takes
        ' Rcpt_Acct_No, "3" takes ThirdParty_Acc_No, and any other value gives an empty string.
        Dim _AccNumbers = _DuplicateWaybills.Select(Function(_Waybill)
                                                        Return New With {.ID = _Waybill.ID, .AccountNumber = If(_Waybill.Payment_method = "P", _Waybill.Shpr_Acct_No, If(_Waybill.Payment_method = "C", _Waybill.Rcpt_Acct_No, If(_Waybill.Payment_method = "3", _Waybill.ThirdParty_Acc_No, "")))}
                                                    End Function).ToList()

        Dim _SearchFilter = New Elsazo.ClientApps.Lib.Framework.SearchOptions
        ' The query matches accounts whose Number is in the distinct account list and whose
        ' AllowManualAWBNumberEntry is True; a single match blocks the whole duplication.
        _SearchFilter.FilterOptions.Add(New FilterByOptions("Number", FilterByOptions.FilterOperatorOptions.EqualsToList, _AccNumbers.Select(Function(o) o.AccountNumber).Distinct().ToList()))
        _SearchFilter.FilterOptions.Add(New FilterByOptions("AllowManualAWBNumberEntry", FilterByOptions.FilterOperatorOptions.EqualsTo, True))
        Dim _Accounts = AccountService.GetAllAccountRecords(_SearchFilter)
        If _Accounts IsNot Nothing AndAlso _Accounts.Count > 0 Then

            ShowWarningMessage(ResourcesHelper.SelectedShipmentsRelatedToManualDataEntryAccountsMessage, ResourcesHelper.ClickToShipMessage)
            Exit Sub
        Else

            Dim _InsufficientStockRange = False
            ' Counts the selected waybills per account number; for example, three waybills on
            ' account A and one on B give {A, 3} and {B, 1}.
            Dim _GroupedWaybills = _AccNumbers.GroupBy(Function(_Record) _Record.AccountNumber, Function(_Record) _Record, Function(AccountNumber, e)
                                                                                                                            Return New With {.AccountNumber = AccountNumber, .AccountGroup = e}
                                                                                                                        End Function).Select(Function(e)
                                                                                                                                                 Return New With {.AccountNumber = e.AccountNumber, .Count = e.AccountGroup.Count()}
                                                                                                                                             End Function)
            Dim _AccountStocks As List(Of AccountRangesCounts) = New List(Of AccountRangesCounts)
            For Each waybill In _GroupedWaybills
                ' GetAccountStockCount is called once for each distinct account, and its result is
                ' stored with that account's waybill count.
                Dim _AccountStocksDictionary = AccountService.GetAccountStockCount(waybill.AccountNumber)
                _AccountStocks.Add(New AccountRangesCounts() With {.AccountNumber = waybill.AccountNumber, .Ranges = _AccountStocksDictionary, .WaybillsCount = waybill.Count})
            Next

            For Each stock In _AccountStocks
                ' Each account needs at least as many numbers as waybills in both the "EXP" and
                ' the "DOM" ranges; for example, EXP 5 and DOM 2 against 3 waybills fails on DOM
                ' and blocks the duplication of every selected shipment.
                If stock.Ranges("EXP") < stock.WaybillsCount OrElse stock.Ranges("DOM") < stock.WaybillsCount Then
                    _InsufficientStockRange = True
                    Exit For
                End If
            Next

            If _InsufficientStockRange Then
                ShowWarningMessage(ResourcesHelper.InsufficientStockRangeMessage, ResourcesHelper.ClickToShipMessage)
            Else
                ' The progress form receives the full list of selected waybills, and the grids are
                ' refreshed only when Execute reports success.
                Using _Form As New frmDuplicateWaybillsProgress(Me, _DuplicateWaybills)
                    If _Form.Execute(True) Then
                        FillPendingShipments()
                        FillSystemInformation()
                    End If
                End Using
            End If

        End If

    End Sub

#End Region



End Class
