' Keeps the current WaybillRecord behind WaybillRecordBindingSource in step with the shipper,
' account and payment choices on the shipment entry form. It also makes fields required or checked
' by attaching ValidationProvider1 rules to controls' Validating events, and detaching them again.
' Picking an account or committing a payment method writes the account number into the shipper,
' receiver or third-party field, then calls ValidateSelectedAccount to choose the account rule
' from payment method and product group. A found account also brings its entity, country, IOSS,
' EORI and manual-number setting, and reloads the department and contact lists that the department
' combo filters later. The shipper country decides whether city or postcode is required and
' whether an EORI box with a country-specific rule is shown, and ResetCurrentItem follows record
' changes so bound controls refresh.
Imports System.ComponentModel
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Partial Class ShipmentEntryForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region " Members "

#End Region

#Region "Notification Checkboxes"
    ''' <summary>
    ''' Ticking the box attaches the RequireToBeFilled rule to the Validating event of
    ''' _txtCnsgnInfo_11; unticking detaches it and clears any error already shown on that box, so
    ''' no stale message remains once the rule is gone.
    ''' </summary>
    Private Sub chk_NotifyReceiverShipping_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_NotifyReceiverShipping.CheckedChanged
        If chk_NotifyReceiverShipping.Checked = True Then
            AddHandler _txtCnsgnInfo_11.Validating, AddressOf ValidationProvider1.RequireToBeFilled
        Else
            RemoveHandler _txtCnsgnInfo_11.Validating, AddressOf ValidationProvider1.RequireToBeFilled
            ValidationProvider1.SetError(Me._txtCnsgnInfo_11, String.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Ticking attaches RequireToBeFilled to the Validating event of _txtShprInfo_13; unticking
    ''' detaches it and clears that box's error.
    ''' </summary>
    Private Sub chk_NotifyShprShipping_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_NotifyShprShipping.CheckedChanged
        If chk_NotifyShprShipping.Checked = True Then
            AddHandler Me._txtShprInfo_13.Validating, AddressOf ValidationProvider1.RequireToBeFilled
        Else
            RemoveHandler Me._txtShprInfo_13.Validating, AddressOf ValidationProvider1.RequireToBeFilled
            ValidationProvider1.SetError(Me._txtShprInfo_13, String.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Works on the same _txtShprInfo_13 box and the same rule as the shipper shipping notification
    ''' checkbox above.
    ''' </summary>
    Private Sub chk_NotifyShprDelivery_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_NotifyShprDelivery.CheckedChanged
        If chk_NotifyShprDelivery.Checked = True Then
            AddHandler Me._txtShprInfo_13.Validating, AddressOf ValidationProvider1.RequireToBeFilled
        Else
            RemoveHandler Me._txtShprInfo_13.Validating, AddressOf ValidationProvider1.RequireToBeFilled
            ValidationProvider1.SetError(Me._txtShprInfo_13, String.Empty)
        End If
    End Sub

    ''' <summary>
    ''' After the consignee city box passes validation, its text is rewritten in proper case, e.g.
    ''' "NEW YORK" becomes "New York". The address lookup below also fills this box with a city
    ''' name.
    ''' </summary>
    Private Sub _txtCnsgnInfo_4_Validated(sender As Object, e As EventArgs) Handles _txtCnsgnInfo_4.Validated
        _txtCnsgnInfo_4.Text = StrConv(_txtCnsgnInfo_4.Text, VbStrConv.ProperCase)
    End Sub

    ''' <summary>
    ''' Same proper-case rewrite for the shipper city box, whose autocomplete list is set from the
    ''' shipper country further down.
    ''' </summary>
    Private Sub _txtShprInfo_7_Validated(sender As Object, e As EventArgs) Handles _txtShprInfo_7.Validated
        _txtShprInfo_7.Text = StrConv(_txtShprInfo_7.Text, VbStrConv.ProperCase)
    End Sub

#End Region

#Region "Pieces textbox"
    ''' <summary>
    ''' Every key press in the pieces box is passed with its event args to Helpers.NumericTextBox,
    ''' together with False.
    ''' </summary>
    Private Sub txtPieces_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPieces.KeyPress
        Helpers.NumericTextBox(sender, e, False)
    End Sub

#End Region

#Region "Account"

    ''' <summary>
    ''' Runs when an account is picked; an index of -1 means no selection and leaves the record
    ''' untouched. It writes the account number, clears both tax IDs and re-chooses the account
    ''' rule. It then copies the account's own data in from AccountService.
    ''' </summary>
    Private Sub lstAccounts_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstAccounts.SelectedIndexChanged
        If lstAccounts.SelectedIndex = -1 Then
            Exit Sub
        End If

        ' SelectedValue is an Object compared with the payment codes. "3" fills ThirdParty_Acc_No,
        ' "P" fills Shpr_Acct_No and "C" fills Rcpt_Acct_No; any other code writes no account
        ' number.
        Select Case cmbPaymentMethod.SelectedValue
            Case "3"
                CType(WaybillRecordBindingSource.Current, WaybillRecord).Shpr_Acct_No = ""
                CType(WaybillRecordBindingSource.Current, WaybillRecord).Rcpt_Acct_No = ""
                CType(WaybillRecordBindingSource.Current, WaybillRecord).ThirdParty_Acc_No = lstAccounts.SelectedValue
            Case "P"
                CType(WaybillRecordBindingSource.Current, WaybillRecord).Shpr_Acct_No = lstAccounts.SelectedValue
                CType(WaybillRecordBindingSource.Current, WaybillRecord).Rcpt_Acct_No = ""
            Case "C"
                CType(WaybillRecordBindingSource.Current, WaybillRecord).Shpr_Acct_No = ""
                CType(WaybillRecordBindingSource.Current, WaybillRecord).Rcpt_Acct_No = lstAccounts.SelectedValue
        End Select

        ' Tax IDs are cleared on every account change, so none from the previously chosen account
        ' stays on the record.
        CType(WaybillRecordBindingSource.Current, WaybillRecord).ConsigneeTaxID = ""
        CType(WaybillRecordBindingSource.Current, WaybillRecord).ShipperTaxID = ""
        ' Refreshes the bound controls so they show the new account number and the cleared tax
        ' IDs.
        WaybillRecordBindingSource.ResetCurrentItem()

        ValidateSelectedAccount()

        ' The account is looked up by number. If none is found, only the number and the cleared
        ' tax IDs above remain, and the steps below are skipped.
        Dim CurrentAccount = AccountService.GetByNumberAccountRecord(lstAccounts.SelectedValue.ToString())

        If CurrentAccount IsNot Nothing Then
            With CType(WaybillRecordBindingSource.Current, WaybillRecord)
                .AccountEntity = CurrentAccount.Entity
                .Account_CountryCode = CurrentAccount.CountryCode
                .Shipper_IOSS = CurrentAccount.IOSS

                ' EORI is copied only while the shipper EORI box is visible, which
                ' cmbShipperCountry_SelectedIndexChanged decides from the shipper country. A blank
                ' account EORI never overwrites what is already on the record.
                If Not String.IsNullOrWhiteSpace(CurrentAccount.EORI) AndAlso Me._txtShprInfo_EORI.Visible Then
                    .ShipperEORI = CurrentAccount.EORI
                End If

                ' Called after the fields above are set, so it receives the record with the new
                ' entity, country and IOSS already in place.
                WaybillService.AlterAccountInWaybillRecord(CType(WaybillRecordBindingSource.Current, WaybillRecord), CurrentAccount)
            End With
            WaybillRecordBindingSource.ResetCurrentItem()
            ' Reloads the department and contact lists for the record's Shpr_ID; the department
            ' combo handler later filters the _Contacts list filled here.
            AddAutoCompleteDepartments(CType(WaybillRecordBindingSource.DataSource, WaybillRecord).Shpr_ID)

            ' The account's AllowManualAWBNumberEntry flag switches the shipment number box on or
            ' off.
            ApplyManualAWBNumberEntry(CurrentAccount.AllowManualAWBNumberEntry)
        End If

    End Sub

    ''' <summary>
    ''' When allowed, the shipment number box is enabled, tagged with 1 and given the
    ''' RequireToBeFilled rule, and its label is made bold. Otherwise each of these is reversed and
    ''' any error on the box is cleared, so switching between accounts leaves no leftover rule or
    ''' message.
    ''' </summary>
    Private Sub ApplyManualAWBNumberEntry(AllowManualAWBNumberEntry As Boolean)
        If AllowManualAWBNumberEntry Then
            txtShipmentNumber.Enabled = True
            txtShipmentNumber.Tag = 1
            AddHandler txtShipmentNumber.Validating, AddressOf ValidationProvider1.RequireToBeFilled
            lblShipmentNumber.Font = New Drawing.Font(lblShipmentNumber.Font, FontStyle.Bold)
        Else
            txtShipmentNumber.Enabled = False
            txtShipmentNumber.Tag = Nothing
            RemoveHandler txtShipmentNumber.Validating, AddressOf ValidationProvider1.RequireToBeFilled
            lblShipmentNumber.Font = New Drawing.Font(lblShipmentNumber.Font, FontStyle.Regular)
            ValidationProvider1.EmptyErrorForControl(txtShipmentNumber, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Chooses the Validating rule for lstAccounts from the payment method and the record's
    ''' Product_Group, so at most one stays attached. Example: payment "3" with group "EXP" leaves
    ''' only RequireAllowedThrdPartyEXPAccount; a group other than "DOM" or "EXP" leaves none. When
    ''' Product_Group is Nothing nothing is touched, so rules attached earlier stay in place.
    ''' </summary>
    Private Sub ValidateSelectedAccount()
        Dim record As WaybillRecord = WaybillRecordBindingSource.Current
        If record.Product_Group IsNot Nothing Then
            ' Every method's rules are detached first, so only the current rule stays attached, once.
            RemoveHandler lstAccounts.Validating, AddressOf ValidationProvider1.RequireAllowedASCCDOMAccount
            RemoveHandler lstAccounts.Validating, AddressOf ValidationProvider1.RequireAllowedASCCEXPAccount
            RemoveHandler lstAccounts.Validating, AddressOf ValidationProvider1.RequireAllowedThrdPartyDOMAccount
            RemoveHandler lstAccounts.Validating, AddressOf ValidationProvider1.RequireAllowedThrdPartyEXPAccount
            RemoveHandler lstAccounts.Validating, AddressOf ValidationProvider1.RequireAllowedARCCDOMAccount
            RemoveHandler lstAccounts.Validating, AddressOf ValidationProvider1.RequireAllowedARCCEXPAccount
            ' Clearing the error here drops any message left by a rule that was just detached.
            ValidationProvider1.SetError(Me.lstAccounts, String.Empty)
            If cmbPaymentMethod.SelectedValue = "P" Then
                If record.Product_Group = "DOM" Then
                    AddHandler lstAccounts.Validating, AddressOf ValidationProvider1.RequireAllowedASCCDOMAccount
                Else
                    RemoveHandler lstAccounts.Validating, AddressOf ValidationProvider1.RequireAllowedASCCDOMAccount
                    ValidationProvider1.SetError(Me.lstAccounts, String.Empty)
                End If
                If record.Product_Group = "EXP" Then
                    AddHandler lstAccounts.Validating, AddressOf ValidationProvider1.RequireAllowedASCCEXPAccount
                Else
                    RemoveHandler lstAccounts.Validating, AddressOf ValidationProvider1.RequireAllowedASCCEXPAccount
                    ValidationProvider1.SetError(Me.lstAccounts, String.Empty)
                End If
            End If

            If cmbPaymentMethod.SelectedValue = "3" Then
                If record.Product_Group = "DOM" Then
                    AddHandler lstAccounts.Validating, AddressOf ValidationProvider1.RequireAllowedThrdPartyDOMAccount
                Else
                    RemoveHandler lstAccounts.Validating, AddressOf ValidationProvider1.RequireAllowedThrdPartyDOMAccount
                    ValidationProvider1.SetError(Me.lstAccounts, String.Empty)
                End If
                If record.Product_Group = "EXP" Then
                    AddHandler lstAccounts.Validating, AddressOf ValidationProvider1.RequireAllowedThrdPartyEXPAccount
                Else
                    RemoveHandler lstAccounts.Validating, AddressOf ValidationProvider1.RequireAllowedThrdPartyEXPAccount
                    ValidationProvider1.SetError(Me.lstAccounts, String.Empty)
                End If
            End If

            If cmbPaymentMethod.SelectedValue = "C" Then
                If record.Product_Group = "DOM" Then
                    AddHandler lstAccounts.Validating, AddressOf ValidationProvider1.RequireAllowedARCCDOMAccount
                Else
                    RemoveHandler lstAccounts.Validating, AddressOf ValidationProvider1.RequireAllowedARCCDOMAccount
                    ValidationProvider1.SetError(Me.lstAccounts, String.Empty)
                End If
                If record.Product_Group = "EXP" Then
                    AddHandler lstAccounts.Validating, AddressOf ValidationProvider1.RequireAllowedARCCEXPAccount
                Else
                    RemoveHandler lstAccounts.Validating, AddressOf ValidationProvider1.RequireAllowedARCCEXPAccount
                    ValidationProvider1.SetError(Me.lstAccounts, String.Empty)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only when the user commits a new payment method. The code is stored on the record, then
    ''' the account highlighted in lstAccounts is moved into the field that method uses, and the
    ''' other account fields are emptied.
    ''' </summary>
    Private Sub cmbPaymentMethod_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles cmbPaymentMethod.SelectionChangeCommitted
        Dim currentWaybillRecord As WaybillRecord = WaybillRecordBindingSource.Current
        If cmbPaymentMethod.SelectedValue IsNot Nothing Then currentWaybillRecord.Payment_method = cmbPaymentMethod.SelectedValue

        Dim currentAccount As AccountRecord = Nothing
        ' Takes the account at lstAccounts.SelectedIndex from the list behind
        ' AccountRecordBindingSource, so the list box must show that list in the same order; e.g.
        ' index 2 reads the third AccountRecord. With no selection currentAccount stays Nothing,
        ' and the ?. accesses below write Nothing.
        Dim lstFilteredAccounts = CType(AccountRecordBindingSource.DataSource, List(Of AccountRecord))
        If lstFilteredAccounts IsNot Nothing AndAlso lstAccounts.SelectedIndex <> -1 Then
            currentAccount = lstFilteredAccounts(lstAccounts.SelectedIndex)
        End If

        'Reset all Account number
        Select Case cmbPaymentMethod.SelectedValue
            ' Third-party payment keeps the account's entity and country on the record, while "P"
            ' and "C" blank them; only "P" also copies the account's IOSS.
            Case "3"
                currentWaybillRecord.AccountEntity = currentAccount?.Entity
                currentWaybillRecord.Account_CountryCode = currentAccount?.CountryCode
                currentWaybillRecord.Shpr_Acct_No = String.Empty
                currentWaybillRecord.Rcpt_Acct_No = String.Empty
                currentWaybillRecord.ThirdParty_Acc_No = currentAccount?.Number
            Case "P"
                currentWaybillRecord.AccountEntity = String.Empty
                currentWaybillRecord.Account_CountryCode = String.Empty
                currentWaybillRecord.Shpr_Acct_No = currentAccount?.Number
                currentWaybillRecord.Shipper_IOSS = currentAccount?.IOSS
                currentWaybillRecord.Rcpt_Acct_No = String.Empty
                currentWaybillRecord.ThirdParty_Acc_No = String.Empty
            Case "C"
                currentWaybillRecord.AccountEntity = String.Empty
                currentWaybillRecord.Account_CountryCode = String.Empty
                currentWaybillRecord.Shpr_Acct_No = String.Empty
                currentWaybillRecord.Rcpt_Acct_No = currentAccount?.Number
                currentWaybillRecord.ThirdParty_Acc_No = String.Empty
        End Select

        ' Refreshes the bound controls, then re-chooses the lstAccounts rule for the new payment
        ' method.
        WaybillRecordBindingSource.ResetCurrentItem()
        ValidateSelectedAccount()

        currentAccount = Nothing
        lstFilteredAccounts = Nothing
    End Sub

#End Region

#Region "Modal Address Lookup"
    ''' <summary>
    ''' Opens the address lookup seeded with the consignee country code (empty when none is
    ''' selected) and the trimmed text of the consignee city and state boxes. On OK it copies the
    ''' chosen post code's country, city, zip and state onto the record and into the controls.
    ''' </summary>
    Private Sub lblAddressLookup_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblAddressLookup.LinkClicked
        Dim CountryCode As String = String.Empty

        If cmbCnsgnCountry.SelectedIndex <> -1 Then
            CountryCode = cmbCnsgnCountry.SelectedValue
        End If

        ' Using disposes the dialog once its result and selection have been read.
        Using frmPost As New frmAddressesLookup(CountryCode, _txtCnsgnInfo_4.Text.Trim, _txtCnsgnInfo_6.Text.Trim())

            If (frmPost.ShowDialog(Me) = DialogResult.OK) Then
                Dim frompostcode As PostCodeQuery = frmPost.SelectedPostCode()

                If (frompostcode IsNot Nothing) Then
                    With CType(WaybillRecordBindingSource.Current, WaybillRecord)
                        .Rcpt_Country = frompostcode.CountryCode
                        .Rcpt_City = frompostcode.CityName
                        ' The zip is the trimmed prefix followed by PostCodeFrom as text, e.g.
                        ' prefix "AB " and PostCodeFrom 12 give "AB12".
                        .Rcpt_Zip = frompostcode.PostCodePrefix.Trim() & frompostcode.PostCodeFrom.ToString().Trim()
                        .Rcpt_State = frompostcode.StateName
                    End With

                    ' After the binding refresh, the same values are also written straight into
                    ' the country combo and text boxes so the visible controls match the record.
                    WaybillRecordBindingSource.ResetCurrentItem()
                    cmbCnsgnCountry.SelectedValue = frompostcode.CountryCode
                    _txtCnsgnInfo_4.Text = frompostcode.CityName
                    _txtCnsgnInfo_5.Text = frompostcode.PostCodePrefix.Trim() & frompostcode.PostCodeFrom.ToString().Trim()
                    _txtCnsgnInfo_6.Text = frompostcode.StateName
                End If
            End If
        End Using
    End Sub
#End Region

#Region "Autocomplete Support"

    ''' <summary>
    ''' Fills the form fields _ShipperDepartments and _Contacts for one company;
    ''' AddAutoCompleteDepartments and the department combo handler read them afterwards.
    ''' </summary>
    Private Sub GetAddressBookContacts(CompanyID As Integer)
        _ShipperDepartments = ShipperDepartmentService.GetAll(CompanyID)
        _Contacts = AddressBookService.GetDepartmentsContancts(CompanyID)
    End Sub

#Region "Autocomplete and combox for Departments"

    ''' <summary>
    ''' Rebuilds the department combo items and its autocomplete list from the freshly loaded
    ''' departments, skipping entries whose Dept_Name is Nothing. When no list comes back, the old
    ''' items stay as they were. The combo is set to DropDown either way, so free text can still be
    ''' typed.
    ''' </summary>
    Private Sub AddAutoCompleteDepartments(CompanyID As Integer)
        GetAddressBookContacts(CompanyID)

        If _ShipperDepartments IsNot Nothing Then
            Dim SrcDepNames As AutoCompleteStringCollection = New AutoCompleteStringCollection()
            cmbShipperDepartments.Items.Clear()
            For Each singleDept As ShipperDepartment In _ShipperDepartments
                If singleDept.Dept_Name Is Nothing Then Continue For
                SrcDepNames.Add(singleDept.Dept_Name)
                cmbShipperDepartments.Items.Add(singleDept.Dept_Name)
            Next
            cmbShipperDepartments.AutoCompleteMode = AutoCompleteMode.SuggestAppend
            cmbShipperDepartments.AutoCompleteSource = AutoCompleteSource.CustomSource
            cmbShipperDepartments.AutoCompleteCustomSource = SrcDepNames
        End If

        cmbShipperDepartments.DropDownStyle = ComboBoxStyle.DropDown
    End Sub


#End Region

    ''' <summary>
    ''' Loads all shipper references and puts the same texts into both reference combos, which share
    ''' one AutoCompleteStringCollection. Items are cleared first, so calling this again replaces
    ''' the entries rather than appending them.
    ''' </summary>
    Private Sub AddAutoCompleteShipperReferences()
        Dim SrcDepNames As AutoCompleteStringCollection = New AutoCompleteStringCollection()

        Dim _ShipperReferences As List(Of ShipperReferenceRecord) = LookupListsService.GetAllShipperReferences()

        cmbShipperReferences.Items.Clear()
        cmbShipperReferences2.Items.Clear()
        For Each singleRef As ShipperReferenceRecord In _ShipperReferences
            SrcDepNames.Add(singleRef.Text)
            cmbShipperReferences.Items.Add(singleRef.Text)
            cmbShipperReferences2.Items.Add(singleRef.Text)
        Next
        cmbShipperReferences.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cmbShipperReferences.AutoCompleteSource = AutoCompleteSource.CustomSource
        cmbShipperReferences.AutoCompleteCustomSource = SrcDepNames
        cmbShipperReferences.DropDownStyle = ComboBoxStyle.DropDown

        cmbShipperReferences2.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cmbShipperReferences2.AutoCompleteSource = AutoCompleteSource.CustomSource
        cmbShipperReferences2.AutoCompleteCustomSource = SrcDepNames
        cmbShipperReferences2.DropDownStyle = ComboBoxStyle.DropDown
    End Sub

#Region "Department Change event"

    ''' <summary>
    ''' Acts when a department name is shown and contacts are loaded. It limits the contact-name
    ''' box's autocomplete to that department's contacts, matching names without regard to letter
    ''' case, and writes the trimmed department text to Shpr_Dept.
    ''' </summary>
    Private Sub cmbShipperDepartments_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbShipperDepartments.SelectedIndexChanged
        Dim cwayBillRec As WaybillRecord = WaybillRecordBindingSource.DataSource
        If Not String.IsNullOrEmpty(cmbShipperDepartments.Text) AndAlso _Contacts IsNot Nothing Then
            Dim SrcDepNames As AutoCompleteStringCollection = New AutoCompleteStringCollection()
            Dim filters = _Contacts.Where(Function(Record) (Not String.IsNullOrEmpty(Record.Dept_Name)) AndAlso
                                                            Record.Dept_Name.ToUpper = cmbShipperDepartments.Text.Trim.ToUpper).ToList()
            For Each cont As DepartmentContactRecord In filters
                If Not String.IsNullOrEmpty(cont.Dept_Name) AndAlso
                            cmbShipperDepartments.Text.Trim.ToUpper = cont.Dept_Name.Trim.ToUpper Then
                    SrcDepNames.Add(cont.Dept_ContactName)
                End If
            Next
            txtUniShprContName.AutoCompleteMode = AutoCompleteMode.SuggestAppend
            txtUniShprContName.AutoCompleteSource = AutoCompleteSource.CustomSource
            txtUniShprContName.AutoCompleteCustomSource = SrcDepNames

            Dim firstContact As DepartmentContactRecord = Nothing

            ' The shipper name is kept only when it matches a contact of the chosen department
            ' ignoring case, and it is then rewritten in that contact's own casing; otherwise it
            ' is emptied. Example: a name typed in lower case that equals a contact stored in
            ' upper case becomes the upper-case form.
            If Not String.IsNullOrEmpty(cwayBillRec.Shpr_Name) Then firstContact = filters.Where(Function(Record) Record.Dept_ContactName.ToUpper = cwayBillRec.Shpr_Name.ToUpper).FirstOrDefault()
            cwayBillRec.Shpr_Dept = cmbShipperDepartments.Text.Trim()
            If firstContact Is Nothing Then
                cwayBillRec.Shpr_Name = String.Empty
            Else
                cwayBillRec.Shpr_Name = firstContact.Dept_ContactName
            End If

            WaybillRecordBindingSource.ResetCurrentItem()
        End If
    End Sub

#End Region

#Region "Lookup commodities"
    ''' <summary>
    ''' Opens the commodities dialog with SelectedPage set to 1. After it closes, whatever the
    ''' result, the shipper reference lists are reloaded so both combos reflect the current
    ''' references.
    ''' </summary>
    Private Sub llReference_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llReference.LinkClicked
        Using formComm As New frmCommodities()
            formComm.SelectedPage = 1
            formComm.ShowDialog(Me)

            AddAutoCompleteShipperReferences()

        End Using
    End Sub

#End Region

#Region "Country Dropdown"

    ''' <summary>
    ''' When the shipper country changes, its country record sets Shpr_Country and its PcMask
    ''' decides which field is required. An empty mask or "NONE" requires the city and disables and
    ''' clears the postcode; any other mask requires the postcode and disables and clears the city.
    ''' Afterwards the EORI box is shown or hidden for that country.
    ''' </summary>
    Private Sub cmbShipperCountry_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbShipperCountry.SelectedIndexChanged
        If cmbShipperCountry.SelectedIndex <> -1 Then
            Dim SelCountry = LookupListsService.GetByCountryCodeCountryRecord(cmbShipperCountry.SelectedValue.ToString)
            If SelCountry IsNot Nothing Then
                If CType(WaybillRecordBindingSource.Current, WaybillRecord) IsNot Nothing Then CType(WaybillRecordBindingSource.Current, WaybillRecord).Shpr_Country = SelCountry.ID

                If String.IsNullOrEmpty(SelCountry.PcMask) OrElse SelCountry.PcMask.ToUpper = "NONE" Then
                    _txtShprInfo_7.Enabled = True
                    _txtShprInfo_8.Enabled = False
                    _txtShprInfo_8.Text = String.Empty
                    llShipperCity.Font = New Drawing.Font(llShipperCity.Font, FontStyle.Bold)
                    AddHandler _txtShprInfo_7.Validating, AddressOf ValidationProvider1.RequireToBeFilled
                    lblShipperPostCode.Font = New Drawing.Font(lblShipperPostCode.Font, FontStyle.Regular)
                    RemoveHandler _txtShprInfo_8.Validating, AddressOf ValidationProvider1.RequireToBeFilled
                    ValidationProvider1.SetError(Me._txtShprInfo_8, String.Empty)

                    ' The country's cities feed the city autocomplete, and the typed city survives
                    ' only if it equals one of them after trimming and ignoring case, e.g. " paris
                    ' " matches "PARIS".
                    Dim lstaCityNames As String() = AddressService.GetCitiesNames(cmbShipperCountry.SelectedValue.ToString, True)
                    Dim SrcCityNames As AutoCompleteStringCollection = New AutoCompleteStringCollection()
                    SrcCityNames.AddRange(lstaCityNames)
                    _txtShprInfo_7.AutoCompleteCustomSource = SrcCityNames
                    Dim found As Boolean = False
                    For Each citn As String In lstaCityNames
                        If String.Equals(citn.ToUpper, _txtShprInfo_7.Text.Trim.ToUpper) Then
                            found = True
                            Exit For
                        End If
                    Next

                    If Not found Then
                        _txtShprInfo_7.Text = ""
                    End If
                    _txtShprInfo_7.Focus()
                Else
                    _txtShprInfo_7.Enabled = False
                    _txtShprInfo_8.Enabled = True
                    llShipperCity.Font = New Drawing.Font(llShipperCity.Font, FontStyle.Regular)
                    RemoveHandler _txtShprInfo_7.Validating, AddressOf ValidationProvider1.RequireToBeFilled
                    lblShipperPostCode.Font = New Drawing.Font(lblShipperPostCode.Font, FontStyle.Bold)
                    AddHandler _txtShprInfo_8.Validating, AddressOf ValidationProvider1.RequireToBeFilled
                    ValidationProvider1.SetError(Me._txtShprInfo_7, String.Empty)

                    _txtShprInfo_7.Text = ""
                    _txtShprInfo_8.Focus()
                End If

                ' The handler attached for the previous country is held in
                ' _ShipperEORIValidationHandler, so RemoveHandler can detach that exact delegate
                ' before a rule for the new country is attached. Setting it to Nothing means a
                ' later country without EORI leaves no rule on the box.
                If Me._ShipperEORIValidationHandler IsNot Nothing Then
                    RemoveHandler Me._txtShprInfo_EORI.Validating, Me._ShipperEORIValidationHandler
                    Me._ShipperEORIValidationHandler = Nothing
                End If

                ' The EORI box is shown only when the selected code appears in the CountryCodes
                ' list returned for that same code. In that case a non-blank account EORI is
                ' copied onto the record, matching the visibility check in
                ' lstAccounts_SelectedIndexChanged.
                If LookupListsService.GetEORICountryCodes(cmbShipperCountry.SelectedValue.ToString()).CountryCodes.Contains(cmbShipperCountry.SelectedValue.ToString()) Then
                    Me._txtShprInfo_EORI.Visible = True
                    Me.lblShipperEORI.Visible = True
                    Me._ShipperEORIValidationHandler = ValidationProvider1.RequireEORIFormat(cmbShipperCountry.SelectedValue.ToString())
                    AddHandler Me._txtShprInfo_EORI.Validating, Me._ShipperEORIValidationHandler

                    Dim CurrentAccount As AccountRecord = Nothing
                    If lstAccounts.SelectedValue IsNot Nothing Then CurrentAccount = AccountService.GetByNumberAccountRecord(lstAccounts.SelectedValue.ToString())
                    If CurrentAccount IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(CurrentAccount.EORI) Then
                        Dim currentWaybillRecord As WaybillRecord = CType(WaybillRecordBindingSource.Current, WaybillRecord)
                        If currentWaybillRecord IsNot Nothing Then
                            currentWaybillRecord.ShipperEORI = CurrentAccount.EORI
                        End If

                    End If
                Else
                    ' Hiding the box also clears ShipperEORI, so an EORI taken for an earlier
                    ' country does not stay on the record.
                    Me._txtShprInfo_EORI.Visible = False
                    Me.lblShipperEORI.Visible = False

                    Dim currentWaybillRecord As WaybillRecord = CType(WaybillRecordBindingSource.Current, WaybillRecord)
                    If currentWaybillRecord IsNot Nothing Then
                        currentWaybillRecord.ShipperEORI = String.Empty
                    End If
                End If
            End If
        End If
    End Sub

#End Region

#End Region

End Class
