' Manages shipping account records in a grid, which is reloaded from AccountService after each
' change. Add and edit open the frmAccountsAddEdit dialog modally. Delete asks for confirmation
' and removes the focused account. It then clears the shipper account number on any address book
' entry linked to that account, so no address book entry keeps pointing at the deleted number.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports ClickToShipLib
Imports ClickToShipDBs
Imports Elsazo.ClientApps.Lib.Framework
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.Helpers.Net

Public Class frmAccounts


#Region "Events"
    Private Sub frmAccounts_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BindAccountsGrid()
    End Sub

#Region "BindAccounts"
    ' Bind the Account List
    Private Sub BindAccountsGrid()

        ' Each call replaces the grid's data source with a newly fetched list, so no rows are kept
        ' between refreshes.
        Dim vAccountList As List(Of AccountRecord) = AccountService.GetAllAccountRecords(Nothing)
        Me.grdAccounts.DataSource = vAccountList
        Me.grdAccounts.RefreshDataSource()
    End Sub
#End Region

    Private Sub bbiDeleteAccount_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDeleteAccount.ItemClick

        ' The default button is No, so pressing Enter cancels. Confirmation is asked before the
        ' focused row is checked.
        If MessageBox.Show(Me, ResourcesHelper.DeletetionConfirmationMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then Return

        Dim row As AccountRecord
        row = Me.grdvAccounts.GetFocusedRow
        If row Is Nothing Then Return

        ' The address book cleanup below runs only if this removal reports no errors.
        Dim vRes As FunctionResponse = AccountService.RemoveAccount(row.Number)
        If vRes.HasErrors Then
            ShowErrorMessage(ResourcesHelper.GetErrorMessages(vRes.ErrorCodes), ResourcesHelper.ClickToShipMessage)
            Return
        Else
            ' Remove account from address book as well if it's linked
            Dim vAddRec As AddressBookRecord = AddressBookService.GetByAccountNumberAddressBookRecord(row.Number)
            If vAddRec IsNot Nothing Then
                Dim vLstDeptRec As List(Of DepartmentContactRecord) = Nothing
                Dim vLstDeptCatRec As List(Of AddressBookCategoryRecord) = Nothing
                ' The full record is reloaded with its department contacts and category lists.
                ' These same lists are passed to the save, so the entry is written back with only
                ' the account number changed.
                vAddRec = AddressBookService.GetByIDAddressBookRecord(vAddRec.ID, vLstDeptRec, vLstDeptCatRec)
                vAddRec.Shpr_Acct_No = String.Empty
                vRes = AddressBookService.SaveAddressBookRecord(vAddRec, vLstDeptRec, vLstDeptCatRec, False, Nothing)
                If vRes.HasErrors Then
                    ShowErrorMessage(ResourcesHelper.GetErrorMessages(vRes.ErrorCodes), ResourcesHelper.ClickToShipMessage)
                    ' The account is already gone at this point, so the grid is refreshed even
                    ' though unlinking failed.
                    BindAccountsGrid()
                    Return
                End If
            End If
            ' If the account removal fails the grid is not rebound.
            BindAccountsGrid()
        End If
    End Sub

    Private Sub bbiAddAccount_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddAccount.ItemClick
        Using dlgAdd As New frmAccountsAddEdit()
            If dlgAdd.ShowDialog(Me) = DialogResult.OK Then
                BindAccountsGrid()
            End If
        End Using
    End Sub

    Private Sub bbiCancel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCancel.ItemClick
        MyBase.Close()
    End Sub

    Private Sub bbiEditAccount_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEditAccount.ItemClick
        Dim row As AccountRecord
        row = Me.grdvAccounts.GetFocusedRow
        If row Is Nothing Then Return

        Using dlgAdd As New frmAccountsAddEdit()
            dlgAdd.Account = row
            If dlgAdd.ShowDialog(Me) = DialogResult.OK Then
                BindAccountsGrid()
            End If
        End Using

        ' The grid is refreshed whenever a row was focused, whatever the dialog returned.
        BindAccountsGrid()


    End Sub

#End Region

End Class
