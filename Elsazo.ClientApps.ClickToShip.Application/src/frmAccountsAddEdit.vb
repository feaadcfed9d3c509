' Adds or edits an account together with its linked address-book entry. On load, the form fills
' the country list and defaults it to the configured country. When the caller has set Account, it
' also copies that account's values in and loads the matching address. The address is chosen in a
' separate address-book form with saving disabled, and the results are held in private fields
' until Save. Save runs the account save dialog first and the address-book save dialog only after
' that succeeds.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities

Public Class frmAccountsAddEdit

#Region "variables"

    ''' <summary>
    ''' Address data returned by the address-book form or loaded in edit mode; it is handed
    ''' unchanged to the address save dialog.
    ''' </summary>
    Dim _AddressBookCategoryRecords As List(Of AddressBookCategoryRecord) = Nothing
    Dim _AddressBookRecord As AddressBookRecord = Nothing
    Dim _DepartmentContactRecords As List(Of DepartmentContactRecord) = Nothing
    Dim _IsDefaultShipper As Boolean = False
    Dim _IsDefaultConsignee As Boolean = False
    ''' <summary>
    ''' Set by the caller before showing the form; Nothing means add mode.
    ''' </summary>
    Public Account As AccountRecord

#End Region

#Region "Methods"

    ''' <summary>
    ''' form load event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmAccountsAdd_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Helpers.FillCountriesCombobox(cmbCountry, Nothing)
        ' Default from settings; in edit mode FillAcountData then overrides it with the account's
        ' own country.
        cmbCountry.SelectedValue = SettingsService.GetSettings.Country_Code

        ValidationProvider1.AddHandlers()

        If Account IsNot Nothing Then
            FillAcountData()
        End If

        AddHandler _txtIOSS.Validating, AddressOf ValidationProvider1.RequireIOSSFormat
        ' The EORI format is checked against the country selected in cmbCountry at validation time.
        AddHandler _txtEORI.Validating, Sub(s, ev) ValidationProvider1.RequireEORIFormat(If(cmbCountry.SelectedValue, String.Empty)).Invoke(s, ev)
    End Sub

    ''' <summary>
    ''' click save button event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub bbiSave_Click(sender As Object, e As EventArgs) Handles bbiSave.ItemClick
        ' ValidateChildren raises each control's Validating handler, including the IOSS and EORI
        ' format checks, so nothing is saved while any check fails.
        If Me.ValidateChildren() Then

            If _AddressBookRecord Is Nothing Then
                ValidationProvider1.SetError(txtAddressInformation, ResourcesHelper.RequiredFieldMessage)
                Return
            End If

            ' The address must belong to the selected account country; an address picked for
            ' another country stops the save with an error on the combobox.
            If _AddressBookRecord.Country_Code <> cmbCountry.SelectedValue Then
                ValidationProvider1.SetError(cmbCountry, ResourcesHelper.AccountCountryMismatchMessage)
                Return
            End If

            'First save the account with its address
            Using frm As New frmAddAccountCallDialog(Me, txtNumber.Text.Trim, txtPin.Text.Trim, txtAccName.Text.Trim, cmbCountry.SelectedValue, txtTaxID.Text.Trim, If(Account IsNot Nothing, Account.ID, 0), txtIOSS.Text.Trim, txtEORI.Text.Trim)
                If frm.Execute(True, False) Then
                    ' The account number is written onto the address so the saved address is tied
                    ' to this account.
                    _AddressBookRecord.Shpr_Acct_No = txtNumber.Text.Trim()
                    ' The address is saved only after the account save succeeds; if this second
                    ' dialog fails, the form stays open.
                    Using frmSaveAddessBook As New frmSaveAddressBookCallDialog(Me, _AddressBookRecord, _DepartmentContactRecords, _AddressBookCategoryRecords, _IsDefaultShipper, _IsDefaultConsignee)
                        If frmSaveAddessBook.Execute(True, False) Then
                            ' OK tells the caller that both saves completed.
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                            Me.Close()
                        End If
                    End Using
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' click cancel button event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub bbiCancel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCancel.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' click add pickup/delivery point event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub llAccountAddress_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llAccountAddress.LinkClicked
        If Me.ValidateChildren() Then
            Using frmAddressBook As New frmAddressBookAddEdit
                ' With saving disabled, the address form only returns its data, and storing is
                ' deferred to Save here.
                frmAddressBook.DisableSave = True
                frmAddressBook.AccountNumber = txtNumber.Text.Trim
                ' Takes the country record by SelectedIndex from the BindingSource's underlying
                ' list, so the combobox items must stay in the same order as that list.
                frmAddressBook.AccountCountry = CType(CType(cmbCountry.DataSource, BindingSource).DataSource, List(Of CountryRecord))(cmbCountry.SelectedIndex)

                If _AddressBookRecord IsNot Nothing Then
                    ' Passing the ID opens the already chosen or loaded address for editing
                    ' instead of a blank one.
                    frmAddressBook.ID = _AddressBookRecord.ID
                End If

                Dim result As DialogResult = frmAddressBook.ShowDialog(Me)
                ' On cancel, the previously held address data is kept unchanged.
                If result = DialogResult.OK AndAlso frmAddressBook.AddressBookRecord IsNot Nothing Then
                    _AddressBookCategoryRecords = frmAddressBook.AddressBookCategoryRecords
                    _AddressBookRecord = frmAddressBook.AddressBookRecord
                    _DepartmentContactRecords = frmAddressBook.DepartmentContactRecords
                    _IsDefaultShipper = frmAddressBook.IsDefaultShipper
                    _IsDefaultConsignee = frmAddressBook.IsDefaultConsignee

                    txtAddressInformation.Text = _AddressBookRecord.Company_Name + vbCrLf +
                        _AddressBookRecord.Address_Line_1 + vbCrLf +
                        _AddressBookRecord.City + " - " + _AddressBookRecord.Country_Name
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' allow numeric input only
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtPin_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPin.KeyPress
        Helpers.NumericTextBox(sender, e, False)
    End Sub

    ''' <summary>
    ''' fill account data if edit
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FillAcountData()
        txtNumber.Text = Account.Number
        txtAccName.Text = Account.Name
        txtTaxID.Text = Account.TaxID
        cmbCountry.SelectedValue = Account.CountryCode
        txtIOSS.Text = Account.IOSS
        txtEORI.Text = Account.EORI
        ' The number is locked in edit mode, since it is the key used to find the account's
        ' address.
        txtNumber.Enabled = False
        'Also set address
        _AddressBookRecord = AddressBookService.GetByAccountNumberAddressBookRecord(Account.Number)
        If _AddressBookRecord IsNot Nothing Then
            _AddressBookRecord = AddressBookService.GetByIDAddressBookRecord(_AddressBookRecord.ID, _DepartmentContactRecords, _AddressBookCategoryRecords)
        End If
        ' If no address exists, the text stays empty and Save will demand one.
        If _AddressBookRecord IsNot Nothing Then
            txtAddressInformation.Text = _AddressBookRecord.Company_Name + vbCrLf +
                _AddressBookRecord.Address_Line_1 + vbCrLf +
                _AddressBookRecord.City + " - " + _AddressBookRecord.Country_Name
        End If
    End Sub

#End Region

End Class
