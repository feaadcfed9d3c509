Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip
Imports Elsazo.ClientApps.Lib.Framework
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraWizard
Imports DevExpress.XtraEditors

''' <summary>
''' Dialog to add or edit an address book entry. It is saved through frmSaveAddressBookCallDialog,
''' or, with DisableSave, handed back to the caller through its read-only properties.
''' </summary>
Public Class frmAddressBookAddEdit

#Region "Attributes"
    ''' <summary>
    ''' 0 means a new entry. Any other value is loaded in AddressBookForm_Load.
    ''' </summary>
    Private _ID As Integer = 0
    Private _AddressBookCategoryRecords As New List(Of AddressBookCategoryRecord)
    Private _AddressBookRecord As AddressBookRecord = Nothing
    ''' <summary>
    ''' Stays Nothing until a contact is added or an existing entry is loaded.
    ''' </summary>
    Private _DepartmentContactRecords As List(Of DepartmentContactRecord) = Nothing
    Private _IsDefaultShipper As Boolean = False
    Private _IsDefaultConsignee As Boolean = False
    Private _AccountCountry As CountryRecord = Nothing
    Private _DisableSave As Boolean = False
    Private _AccountNumber As String = String.Empty
    ''' <summary>
    ''' True only while a save is running, which suppresses the postcode lookup.
    ''' </summary>
    Private _SaveClicked As Boolean = False
#End Region

#Region "Properties"
    ''' <summary>
    ''' Property to store recordID in incoming form
    ''' </summary>
    ''' <value>recordID of the associated addressbook</value>
    ''' <remarks></remarks>
    Public WriteOnly Property ID() As Integer
        Set(value As Integer)
            _ID = value
        End Set
    End Property

    ''' <summary>
    ''' Property to enable/disable stroing information
    ''' </summary>
    ''' <value>Flag to show if the form can save the info or not</value>
    ''' <remarks></remarks>
    Public WriteOnly Property DisableSave() As Boolean
        Set(value As Boolean)
            _DisableSave = value
        End Set
    End Property

    ''' <summary>
    ''' Property to store the account number to be displayed
    ''' </summary>
    ''' <value>incoming account number</value>
    ''' <remarks></remarks>
    Public WriteOnly Property AccountNumber As String
        Set(value As String)
            _AccountNumber = value
        End Set
    End Property
    ''' <summary>
    ''' Property to store the uncoming country
    ''' </summary>
    ''' <value>account country object</value>
    ''' <remarks></remarks>
    Public WriteOnly Property AccountCountry As CountryRecord
        Set(value As CountryRecord)
            _AccountCountry = value
        End Set
    End Property

    ''' <summary>
    ''' Property to store addressbookrecord
    ''' </summary>
    ''' <value>addressbookrecord the form took to default shipper</value>
    ''' <remarks></remarks>
    Public ReadOnly Property AddressBookRecord() As AddressBookRecord
        Get
            Return _AddressBookRecord
        End Get
    End Property

    ''' <summary>
    ''' Can be Nothing for a new entry with no contacts.
    ''' </summary>
    Public ReadOnly Property DepartmentContactRecords As List(Of DepartmentContactRecord)
        Get
            Return _DepartmentContactRecords
        End Get
    End Property

    ''' <summary>
    ''' Particularity the company has it though the address in an address book
    ''' </summary>
    ''' <value>flag to store in DB because a shipper is the type of account has to match one of this type of address book company</value>
    ''' <remarks></remarks>
    Public ReadOnly Property IsDefaultShipper() As Boolean
        Get
            Return _IsDefaultShipper
        End Get
    End Property

    ''' <summary>
    ''' Particularity the company has it though the address in an address book
    ''' </summary>
    ''' <value>flag to store in DB because a consignee is the type of account has to match one of this type of address book company</value>
    ''' <remarks></remarks>
    Public ReadOnly Property IsDefaultConsignee() As Boolean
        Get
            Return _IsDefaultConsignee
        End Get
    End Property


    ''' <summary>
    '''List of categories the user chose for this company
    ''' </summary>
    ''' <value>list of categories</value>
    ''' <remarks></remarks>
    Public ReadOnly Property AddressBookCategoryRecords() As List(Of AddressBookCategoryRecord)
        Get
            Return _AddressBookCategoryRecords
        End Get
    End Property

#End Region

#Region "Events"
    ''' <summary>
    ''' only closes the form
    ''' </summary>
    ''' <param name="sender">The instance of the class which raised this event</param>
    ''' <param name="e">An EventArgs object that contains the event data</param>
    ''' <remarks></remarks>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbiCancel.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' aves/edits the information in this form
    ''' </summary>
    ''' <param name="sender">The instance of the class which raised this event</param>
    ''' <param name="e">An EventArgs object that contains the event data</param>
    ''' <remarks></remarks>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbiSave.ItemClick

        ' Set before ValidateChildren so that txtPostCode_Validated skips the postcode lookup, and
        ' its selection dialog, while saving. It is reset whenever the save does not go ahead.
        _SaveClicked = True

        If Me.ValidateChildren = False Then
            _SaveClicked = False
            Exit Sub
        End If

        ' Clears the account error from an earlier attempt so that only the current check shows.
        ValidationProvider1.SetError(cmbAccounts, String.Empty)
        ' A default shipper must use the customer's own account number from settings. Any other
        ' account is refused before the record is touched.
        If chkbDefaultShipper.Checked = True AndAlso If(_DisableSave, _AccountNumber, cmbAccounts.SelectedValue) <> SettingsService.GetSettings().Customer_AcctNo Then
            ValidationProvider1.SetError(cmbAccounts, ResourcesHelper.DefaultShipperWithRegisteredAccountMessage)
            _SaveClicked = False
            Exit Sub
        End If

        ' An ID of 0 means a new entry. Otherwise the record loaded in AddressBookForm_Load is
        ' updated in place.
        If _ID = 0 Then
            _AddressBookRecord = New AddressBookRecord
        End If

        _AddressBookRecord.Company_Ref = txtLookUp.Text.Trim
        _AddressBookRecord.Company_Name = txtCompanyName.Text.Trim
        _AddressBookRecord.Address_Line_1 = txtAddress.Text.Trim
        _AddressBookRecord.Country_Code = CType(cmbCountry.SelectedValue, String)
        _AddressBookRecord.State = txtState.Text.Trim
        _AddressBookRecord.City = txtCity.Text.Trim
        _AddressBookRecord.Post_Code = txtPostCode.Text.Trim
        _AddressBookRecord.Tel_No = txtTelephone.Text.Trim
        _AddressBookRecord.Fax_No = txtFax.Text.Trim
        ' With no account selected, Shpr_Acct_No keeps whatever value the record already had.
        If cmbAccounts.SelectedIndex <> -1 Then
            _AddressBookRecord.Shpr_Acct_No = cmbAccounts.SelectedValue.ToString()
        End If
        _AddressBookRecord.E_Mail = txtEmail.Text.Trim
        _AddressBookRecord.Categories = txtCategories.Text.Trim
        _AddressBookRecord.Default_Shpr = chkbDefaultShipper.Checked
        _AddressBookRecord.Default_Cons = chkbDefaultConsignee.Checked

        ' With DisableSave nothing is stored here. The caller reads AddressBookRecord and the two
        ' default flags, which are set only in this branch.
        If _DisableSave = False Then

            Using SaveAddressBookCallDialog As New frmSaveAddressBookCallDialog(Me, _AddressBookRecord, _DepartmentContactRecords, _AddressBookCategoryRecords, chkbDefaultShipper.Checked, chkbDefaultConsignee.Checked)
                ' If the save dialog does not succeed, DialogResult is left unset and the form
                ' stays open for changes.
                If SaveAddressBookCallDialog.Execute(True, False) = True Then 'NOTE: This is the sole place where we save the address book record 
                    Me.DialogResult = DialogResult.OK
                    Exit Sub
                End If
            End Using
            _SaveClicked = False
        Else
            _IsDefaultShipper = chkbDefaultShipper.Checked
            _IsDefaultConsignee = chkbDefaultConsignee.Checked
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Event to delete contacts
    ''' </summary>
    ''' <param name="sender">The instance of the class which raised this event</param>
    ''' <param name="e">An EventArgs object that contains the event data</param>
    ''' <remarks></remarks>
    Private Sub btnDeleteContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbiDeleteContact.ItemClick

        If grdvContacts.GetSelectedRows().Length = 0 Then Exit Sub

        ' The default contact cannot be removed, so the list keeps its single default. The first
        ' selected row is resolved to its list index, which differs once the grid is sorted.
        Dim SelectedIndex As Integer = grdvContacts.GetDataSourceRowIndex(grdvContacts.GetSelectedRows()(0))
        If _DepartmentContactRecords(SelectedIndex).Dept_Default Then
            ShowErrorMessage(ResourcesHelper.CannotDeleteDefaultContactMessage, ResourcesHelper.ClickToShipMessage)
            Exit Sub
        End If

        _DepartmentContactRecords.RemoveAt(SelectedIndex)

        BindContacts()

    End Sub

    ''' <summary>
    ''' Event to add contacts
    ''' </summary>
    ''' <param name="sender">The instance of the class which raised this event</param>
    ''' <param name="e">An EventArgs object that contains the event data</param>
    ''' <remarks></remarks>
    Private Sub btnAddContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbiAddContact.ItemClick
        AddContact()
    End Sub

    ''' <summary>
    ''' Event to edit the contact
    ''' </summary>
    ''' <param name="sender">The instance of the class which raised this event</param>
    ''' <param name="e">An EventArgs object that contains the event data</param>
    ''' <remarks></remarks>
    Private Sub btnEditContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbiEditContact.ItemClick
        EditContact()
    End Sub

    ''' <summary>
    ''' Event to validate the contacts
    ''' </summary>
    ''' <param name="sender">The instance of the class which raised this event</param>
    ''' <param name="e">An CancelEventArgs object that contains the event data</param>
    ''' <remarks></remarks>
    Private Sub grdContacts_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grdContacts.Validating
        If _DepartmentContactRecords Is Nothing OrElse _DepartmentContactRecords.Count = 0 Then
            ValidationProvider1.SetError(sender, ResourcesHelper.AtLeastOneContactMessage)
            e.Cancel = True
        Else
            ' Despite its name, this holds the number of contacts marked as default. Saving needs
            ' at least one contact and exactly one default.
            Dim NoDefaultCount As Integer = _DepartmentContactRecords.FindAll(Function(Record As DepartmentContactRecord) Record.Dept_Default).ToList.Count
            If NoDefaultCount = 0 Then 'There is at lest one contact
                ValidationProvider1.SetError(sender, ResourcesHelper.NoDefaultContactSelectedMessage)
                e.Cancel = True
                Exit Sub
            ElseIf NoDefaultCount > 1 Then 'There is at lest one contact
                ValidationProvider1.SetError(sender, ResourcesHelper.MultipleDefaultContactSelectedMessage)
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Event to check for the postcode when not
    ''' </summary>
    ''' <param name="sender">The instance of the class which raised this event</param>
    ''' <param name="e">An EventArgs object that contains the event data</param>
    ''' <remarks></remarks>
    Private Sub cmbCountry_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCountry.Validated
        Dim SelectedCountry As CountryRecord = AddressService.ResolveCountry(CType(cmbCountry.SelectedValue, String))
        ' Both fields are disabled first, then exactly one is enabled. When the country has a
        ' postcode mask, the city stays disabled and is filled from the postcode lookup.
        txtCity.Enabled = False
        txtPostCode.Enabled = False
        If SelectedCountry.PcMask <> "NONE" Then
            txtPostCode.Enabled = True
            txtPostCode.Focus()
            lblPostCode.Font = New Font(lblPostCode.Font, FontStyle.Bold)
            ' The postcode Tag follows whether the country uses postcodes: 1, as the designer
            ' gives txtCity and txtCompanyName, or 0 when the mask is "NONE".
            txtPostCode.Tag = 1
        Else
            txtCity.Enabled = True
            txtCity.Focus()
            lblPostCode.Font = New Font(lblPostCode.Font, FontStyle.Regular)
            txtPostCode.Tag = 0
        End If
    End Sub

    ''' <summary>
    ''' the control resolves postcodes with state and cities 
    ''' </summary>
    ''' <param name="sender">The instance of the class which raised this event</param>
    ''' <param name="e">An EventArgs object that contains the event data</param>
    ''' <remarks></remarks>
    Private Sub txtPostCode_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPostCode.Validated
        Cursor.Current = Cursors.WaitCursor

        ' The lookup needs both a country and a postcode, and it never runs during a save.
        If (_SaveClicked = False AndAlso (cmbCountry.SelectedValue <> String.Empty AndAlso txtPostCode.Text <> String.Empty)) Then
            Dim cityName As String = String.Empty
            Dim stateName As String = String.Empty
            Dim postCodeRecords As List(Of PostCodeQuery) = Nothing

            ' City, state and the list of matches are read back from the variables passed in.
            AddressService.ResolvePostCode(CType(cmbCountry.SelectedValue, String), txtPostCode.Text, cityName, stateName, postCodeRecords)

            If Not postCodeRecords Is Nothing Then
                Select Case postCodeRecords.Count
                    ' One match fills city and state directly. Several matches open a picker, and
                    ' cancelling it leaves both fields unchanged. No match, or Nothing, changes
                    ' nothing.
                    Case 1
                        txtCity.Text = cityName
                        txtState.Text = stateName
                        Exit Select
                    Case Is > 1
                        Using postCodesSelection = New frmPostCodesSelection
                            postCodesSelection.PostCodes = postCodeRecords
                            Dim result = postCodesSelection.ShowDialog(Me)
                            If result = Windows.Forms.DialogResult.OK Then
                                txtCity.Text = postCodesSelection.SelectedPostCode.CityName
                                txtState.Text = postCodesSelection.SelectedPostCode.StateName
                            End If
                        End Using
                End Select

            End If
        End If

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Event to get the city done the correct way
    ''' </summary>
    ''' <param name="sender">The instance of the class which raised this event</param>
    ''' <param name="e">An EventArgs object that contains the event data</param>
    ''' <remarks></remarks>
    Private Sub txtCity_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCity.Validated
        ' Proper case, e.g. "NEW YORK" becomes "New York".
        txtCity.Text = StrConv(txtCity.Text, VbStrConv.ProperCase)
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Method that fills all the controls in the form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FillLists()

        'fills the Account combo box which is just getting numbers by now
        Dim accounts As List(Of AccountRecord) = AccountService.GetAllAccountRecords(Nothing)
        ' The list shows account names, while the value stays the account number. That number is
        ' compared with Customer_AcctNo and stored in Shpr_Acct_No.
        cmbAccounts.DisplayMember = "Name"
        cmbAccounts.ValueMember = "Number"
        cmbAccounts.DataSource = accounts

        'fills the counttries combo box
        FillCountriesCombobox(cmbCountry, Nothing)

    End Sub

    ''' <summary>
    ''' Gets the ListOfCategory so properly display all of them in the TextBox
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshCategories()
        txtCategories.Text = String.Empty

        If _AddressBookCategoryRecords IsNot Nothing AndAlso _AddressBookCategoryRecords.Count > 0 Then
            ' Joins category names for display, e.g. "Retail" and "Export" give "Retail, Export".
            txtCategories.Text = String.Join(", ", _AddressBookCategoryRecords.Select(Function(Record) Record.Name).ToArray())
        End If

    End Sub

    ''' <summary>
    ''' method that displays the data into the grid
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BindContacts()
        grdContacts.DataSource = _DepartmentContactRecords
        grdContacts.RefreshDataSource()
    End Sub

    ''' <summary>
    ''' Event to open a dialog for the categories
    ''' </summary>
    ''' <param name="sender">The instance of the class which raised this event</param>
    ''' <param name="e">An LinkLabelLinkClickedEventArgs object that contains the event data</param>
    ''' <remarks></remarks>
    Private Sub lnkCategories_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCategories.LinkClicked

        Using tmpAddressBookCatsForm As New AddressBookCatsForm(_AddressBookCategoryRecords)
            tmpAddressBookCatsForm.ShowDialog(Me)
            ' Runs whatever the dialog result, so the text matches _AddressBookCategoryRecords as
            ' it stands after the dialog.
            RefreshCategories()
        End Using

    End Sub

    ''' <summary>
    ''' Procedure to initialize message after the initial information has been filled in
    ''' </summary>
    ''' <param name="sender">The instance of the class which raised this event</param>
    ''' <param name="e">An EventArgs object that contains the event data</param>
    ''' <remarks></remarks>
    Private Sub AddressBookForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The lists must be filled before SelectedValue is assigned to either combo box below.
        FillLists()

        ' Added before AddHandlers, alongside the provider's own handlers.
        AddHandler txtAddress.Validating, AddressOf ValidationProvider1.RequireAddressLine1MinLength
        ValidationProvider1.AddHandlers()

        'Disables the selection
        cmbAccounts.SelectedIndex = -1

        If _DisableSave Then
            lblAccountNumber.Text = _AccountNumber
            lblAccountNumber.Visible = True
            cmbAccounts.Visible = False
            cmbCountry.SelectedValue = _AccountCountry.ID
            cmbCountry.Enabled = False
            ' The handlers are called directly. Validated is not raised by setting SelectedValue
            ' in code, and it decides which of postcode and city is enabled. _AccountCountry must
            ' be set whenever DisableSave is True.
            cmbCountry_SelectedIndexChanged(Nothing, Nothing)
            cmbCountry_Validated(Nothing, Nothing)
        End If

        ' A new entry stops here with blank fields and no contacts.
        If _ID = 0 Then Exit Sub

        ' This call also supplies the entry's contact and category lists.
        _AddressBookRecord = AddressBookService.GetByIDAddressBookRecord(_ID, _DepartmentContactRecords, _AddressBookCategoryRecords)

        txtLookUp.Text = _AddressBookRecord.Company_Ref
        txtCompanyName.Text = _AddressBookRecord.Company_Name
        txtAddress.Text = _AddressBookRecord.Address_Line_1
        ' Country is set before state, city and postcode. Any clearing done by
        ' cmbCountry_SelectedIndexChanged therefore happens before those fields are filled.
        cmbCountry.SelectedValue = _AddressBookRecord.Country_Code
        txtState.Text = _AddressBookRecord.State
        txtCity.Text = _AddressBookRecord.City
        txtPostCode.Text = _AddressBookRecord.Post_Code
        txtTelephone.Text = _AddressBookRecord.Tel_No
        txtFax.Text = _AddressBookRecord.Fax_No

        If Not String.IsNullOrEmpty(_AddressBookRecord.Shpr_Acct_No) Then
            cmbAccounts.SelectedValue = _AddressBookRecord.Shpr_Acct_No
        End If

        txtEmail.Text = _AddressBookRecord.E_Mail

        RefreshCategories()

        chkbDefaultShipper.Checked = _AddressBookRecord.Default_Shpr
        ' Once an entry is the default shipper, that flag cannot be unchecked from this form.
        chkbDefaultShipper.Enabled = Not _AddressBookRecord.Default_Shpr

        chkbDefaultConsignee.Checked = _AddressBookRecord.Default_Cons

        BindContacts()

    End Sub

    ''' <summary>
    ''' Event that initiates the edit contact 
    ''' </summary>
    ''' <param name="sender">The instance of the class which raised this event</param>
    ''' <param name="e">An EventArgs object that contains the event data</param>
    ''' <remarks></remarks>
    Private Sub grdContacts_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdContacts.DoubleClick
        EditContact()
    End Sub

    ''' <summary>
    ''' Code to fill up the control according to selected country.
    ''' </summary>
    ''' <param name="sender">The instance of the class which raised this event</param>
    ''' <param name="e">An Object object that contains the event data</param>
    ''' <remarks></remarks>
    Private Sub cmbCountry_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCountry.SelectedIndexChanged
        Cursor.Current = Cursors.WaitCursor

        If Not cmbCountry.SelectedValue Is Nothing Then
            FillCitiesAutoComplete(txtCity, CType(cmbCountry.SelectedValue, String))
            ' City, postcode and state are cleared only when the country differs from the one on
            ' the loaded record. A new entry has no record yet, so nothing is cleared for it.
            If Not _AddressBookRecord Is Nothing AndAlso Not _AddressBookRecord.Country_Code Is Nothing AndAlso _AddressBookRecord.Country_Code <> cmbCountry.SelectedValue Then
                txtCity.Text = String.Empty
                txtPostCode.Text = String.Empty
                txtState.Text = String.Empty
            End If
        End If

        Cursor.Current = Cursors.Default
    End Sub

    Private Function BuildDepartmentsList() As List(Of String)

        Dim DepartmentsList As New List(Of String)

        If Not _DepartmentContactRecords Is Nothing Then

            For Each ContactRecord In _DepartmentContactRecords

                ' Blank or missing department names are skipped and duplicates are left out. The
                ' list feeds the department choices in the contact dialog.
                If ContactRecord.Dept_Name IsNot Nothing AndAlso ContactRecord.Dept_Name.Trim <> String.Empty AndAlso Not DepartmentsList.Contains(ContactRecord.Dept_Name.Trim) Then
                    DepartmentsList.Add(ContactRecord.Dept_Name.Trim)
                End If

            Next

        End If

        Return DepartmentsList

    End Function

    Private Sub AddContact()

        Dim DepartmentsList As List(Of String) = BuildDepartmentsList()

        Using EntryForm As New frmContactsAddEdit()
            EntryForm.Departments = DepartmentsList
            If EntryForm.ShowDialog(Me) = DialogResult.OK Then

                If _DepartmentContactRecords Is Nothing Then
                    _DepartmentContactRecords = New List(Of DepartmentContactRecord)
                End If

                Dim DepartmentContactRecord As DepartmentContactRecord = EntryForm.DepartmentContactRecord

                'Required to set the oher records to False 
                If DepartmentContactRecord.Dept_Default = True Then

                    For x As Integer = 0 To _DepartmentContactRecords.Count - 1
                        _DepartmentContactRecords.Item(x).Dept_Default = False
                    Next

                End If

                ' New contacts go to the end, so list order and grid order stay the same.
                _DepartmentContactRecords.Add(DepartmentContactRecord)

                BindContacts()
            End If
        End Using
    End Sub

    Private Sub EditContact()


        If grdvContacts.GetSelectedRows().Length = 0 Then Exit Sub

        ' The focused row's list index is used both for reading and for replacing the contact.
        Dim FocusedRowHandle As Integer = grdvContacts.GetFocusedDataSourceRowIndex()

        Dim DepartmentsList As List(Of String) = BuildDepartmentsList()

        Using EntryForm As New frmContactsAddEdit()
            EntryForm.Departments = DepartmentsList
            EntryForm.DepartmentContactRecord = _DepartmentContactRecords.Item(FocusedRowHandle)
            If EntryForm.ShowDialog(Me) = DialogResult.OK Then

                If _DepartmentContactRecords Is Nothing Then
                    _DepartmentContactRecords = New List(Of DepartmentContactRecord)
                End If

                Dim DepartmentContactRecord As DepartmentContactRecord = EntryForm.DepartmentContactRecord

                'Required to set the oher records to False 
                If DepartmentContactRecord.Dept_Default = True Then

                    For x As Integer = 0 To _DepartmentContactRecords.Count - 1

                        ' The edited row is skipped because it is replaced just below.
                        If x <> FocusedRowHandle Then
                            _DepartmentContactRecords.Item(x).Dept_Default = False
                        End If
                    Next

                End If

                ' Remove then insert at the same index keeps the contact in its place in the grid.
                _DepartmentContactRecords.RemoveAt(FocusedRowHandle)
                _DepartmentContactRecords.Insert(FocusedRowHandle, DepartmentContactRecord)

                BindContacts()
            End If
        End Using
    End Sub

#End Region

    Private Sub llCity_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llCity.LinkClicked

        Dim CountryCode As String = String.Empty
        ' With no country selected, an empty country code is passed to the lookup.
        If cmbCountry.SelectedIndex <> -1 Then
            CountryCode = CType(cmbCountry.SelectedValue, String)
        End If


        Using AddressLookupForm As New frmAddressesLookup(CountryCode, txtCity.Text.Trim, txtState.Text.Trim)
            If AddressLookupForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim SelectedPostCode As PostCodeQuery = AddressLookupForm.SelectedPostCode
                If Not SelectedPostCode Is Nothing Then
                    cmbCountry.SelectedValue = SelectedPostCode.CountryCode
                    txtCity.Text = SelectedPostCode.CityName
                    ' Setting the country first lets any clearing in
                    ' cmbCountry_SelectedIndexChanged happen before the fields below are filled.
                    ' The postcode joins prefix and start value, e.g. prefix "AB" and 12 give
                    ' "AB12".
                    txtPostCode.Text = SelectedPostCode.PostCodePrefix.Trim + SelectedPostCode.PostCodeFrom.ToString().Trim
                    txtState.Text = SelectedPostCode.StateName
                End If
            End If
        End Using
    End Sub
End Class
