' Shows a saved quotation read-only and lets the user turn one of its detail lines into a new
' shipment. The caller sets either QuoteHeaderID or QuotationHeaderReference before the form
' loads. On Load, LoadFullQuotation fetches the record and BindFullQuotations fills the text
' boxes, the services list and the detail grid. Double-clicking a grid row builds a WaybillRecord
' from four sources (the quote header, that detail line, the account's address book and default
' contact, and the system settings) and opens it in ShipmentEntryForm. The print button previews a
' report for the loaded header.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports DevExpress.XtraReports.UI

Public Class frmQuotationsView

#Region "Public Properties"
    ''' <summary>
    ''' Must be set before Load to have effect; any nonzero value wins over
    ''' QuotationHeaderReference.
    ''' </summary>
    Public WriteOnly Property QuoteHeaderID As Int32
        Set(ByVal value As Int32)
            _QuoteHeaderID = value
        End Set
    End Property
#End Region

#Region "Private Fields"
    ''' <summary>
    ''' Zero means no ID was given, so LoadFullQuotation falls back to the reference lookup.
    ''' </summary>
    Private _QuoteHeaderID As Int32 = 0
    Private _QuotationHeaderReference As String = String.Empty
    ''' <summary>
    ''' Stays Nothing until Load runs, and afterwards holds whatever QuotesService.GetOne returned;
    ''' binding and printing both test it for Nothing.
    ''' </summary>
    Private _FullQuotationRecord As FullQuotationRecord = Nothing
    Private _AddressBook As AddressBookRecord = Nothing
    ''' <summary>
    ''' Passed to the address book service in LoadAddressBook; the double-click handler then
    ''' searches it for the default department contact.
    ''' </summary>
    Private _Contacts As List(Of DepartmentContactRecord) = Nothing
    ''' <summary>
    ''' Inside BindFullQuotations a local array of the same name shadows this field, which is why
    ''' that method reaches it as Me._Services.
    ''' </summary>
    Private _Services As List(Of Elsazo.ClientApps.ClickToShip.Lib.DataEntities.ServiceRecord) = Nothing
#End Region

#Region "Public WriteOnly Properties"

    Public WriteOnly Property QuotationHeaderReference As String
        Set(ByVal value As String)
            _QuotationHeaderReference = value
        End Set
    End Property

#End Region
#Region "Event Procedues"

    ''' <summary>
    ''' Loading must come first because binding reads only the _FullQuotationRecord field that
    ''' loading sets.
    ''' </summary>
    Private Sub frmQuotationsView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadFullQuotation()
        BindFullQuotations()
    End Sub

#Region "Grid Events"
    Private Sub grdvDetails_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdvDetails.DoubleClick
        ' With a user logged in, permission 10 must be checked or nothing happens; with no user
        ' the check is skipped and the waybill is later sent as "Admin".
        If MainModule.LoggedInUser IsNot Nothing Then
            If MainModule.LoggedInUser.Permissions.Find(Function(Record As UserGroupPermissionRecord) Record.Permission_ID = Convert.ToInt32(10)).Checked = False Then
                Exit Sub
            End If
        End If
        ' Only the first selected row is used, even if several are selected.
        Dim _SelectedRows As Integer() = grdvDetails.GetSelectedRows()
        ' The count is used as a Boolean, so zero selected rows skips everything and any positive
        ' count proceeds.
        If _SelectedRows.Length Then
            ' Reloaded on every double-click, keyed on the quotation's account number.
            LoadAddressBook()
            ' Picks the first contact whose Dept_Default is True; that contact supplies the
            ' shipper's name, email, mobile and department.
            Dim _DepartmentContact As DepartmentContactRecord = _Contacts.Find(Function(o As DepartmentContactRecord) o.Dept_Default)
            ' TryCast gives Nothing for a row that is not a QuoteDetailRecord, and the handler
            ' then quits before building anything.
            Dim _QuoteDetailRecord As QuoteDetailRecord = TryCast(grdvDetails.GetRow(_SelectedRows(0)), QuoteDetailRecord)
            If _QuoteDetailRecord Is Nothing Then
                Exit Sub
            End If
            Dim _SystemSettingRecord As SystemSettingRecord = SettingsService.GetSettings()
            Dim _WaybillRecord As New WaybillRecord
            ' The shipper side comes from the account's address book entry and its default
            ' contact.
            _WaybillRecord.Shpr_Acct_No = _FullQuotationRecord.QuoteHeader.AccountNumber
            _WaybillRecord.Shpr_Company = _AddressBook.Company_Name
            _WaybillRecord.Shpr_Addr1 = _AddressBook.Address_Line_1
            _WaybillRecord.Shpr_Addr2 = _AddressBook.Address_Line_2
            _WaybillRecord.Shpr_Addr3 = _AddressBook.Address_Line_3
            _WaybillRecord.Shpr_City = _AddressBook.City
            _WaybillRecord.Shpr_Zip = _AddressBook.Post_Code
            _WaybillRecord.Shpr_State = _AddressBook.State
            _WaybillRecord.Shpr_Country = _AddressBook.Country_Code
            _WaybillRecord.Shpr_Phone1 = _AddressBook.Tel_No
            _WaybillRecord.Shpr_Fax = _AddressBook.Fax_No
            _WaybillRecord.Shpr_ID = _AddressBook.ID
            _WaybillRecord.Shpr_Name = _DepartmentContact.Dept_ContactName
            _WaybillRecord.Shpr_Email = _DepartmentContact.Dept_ContactEmail
            _WaybillRecord.Shpr_Phone2 = _DepartmentContact.Dept_ContactMobile
            _WaybillRecord.Shpr_Dept = _DepartmentContact.Dept_Name
            _WaybillRecord.Shpr_ContactID = _DepartmentContact.ID
            ' A new waybill starts with status 0, with its modified and timestamp fields set to
            ' the current time.
            _WaybillRecord.Shpt_Status = CByte(0)
            _WaybillRecord.Last_Modified = System.DateTime.Now()
            _WaybillRecord.Ts = System.DateTime.Now()
            If MainModule.LoggedInUser IsNot Nothing Then
                _WaybillRecord.Sentby_Login = MainModule.LoggedInUser.User.User_Login
            Else
                _WaybillRecord.Sentby_Login = "Admin"
            End If
            _WaybillRecord.Weight_Unit = _QuoteDetailRecord.WeightUnit
            _WaybillRecord.Volume_Unit = _SystemSettingRecord.Default_VolUnit
            _WaybillRecord.Ship_Date = Date.Now()
            ' Payment method "P" and all charge fields zeroed; the actual charges are left to the
            ' shipment entry form.
            _WaybillRecord.Payment_method = "P"
            _WaybillRecord.Description_Of_Goods = _SystemSettingRecord.Default_Commodity_Description
            _WaybillRecord.Charges_Wgt = 0
            _WaybillRecord.Charges_APX = 0
            _WaybillRecord.Charges_Other = 0
            _WaybillRecord.Customs_Value = 0
            _WaybillRecord.Tax = 0
            _WaybillRecord.Discount = 0
            ' COD is copied from the quote header, while customs and shield currency take the
            ' system default currency.
            _WaybillRecord.COD_Value = _FullQuotationRecord.QuoteHeader.CODAmount
            _WaybillRecord.COD_Currency = _FullQuotationRecord.QuoteHeader.CODCurrency
            _WaybillRecord.Customs_Value = 0
            _WaybillRecord.Customs_Currency = _SystemSettingRecord.Default_Currency
            _WaybillRecord.ShieldCurrency = _SystemSettingRecord.Default_Currency
            _WaybillRecord.ShipperTaxID = String.Empty
            _WaybillRecord.ConsigneeTaxID = String.Empty
            _WaybillRecord.InvoiceNumber = String.Empty
            _WaybillRecord.InvoiceDate = String.Empty
            _WaybillRecord.ExporterType = String.Empty
            ' The weight, piece and volume figures come from the double-clicked line, so each
            ' detail row yields a waybill with that line's own measures.
            _WaybillRecord.Shpt_Weight = _QuoteDetailRecord.GrossWeightValue
            _WaybillRecord.No_of_Pieces = _QuoteDetailRecord.Pieces
            _WaybillRecord.Chargeable_Weight = _QuoteDetailRecord.ChargeableWeightValue
            _WaybillRecord.Shpt_Volume = _QuoteDetailRecord.VolumetricWeightValue
            _WaybillRecord.Rcpt_ID = 0
            _WaybillRecord.Rcpt_Acct_No = String.Empty
            ' The header stores the destination country by name, and the lookup turns it into the
            ' country record ID the waybill expects.
            _WaybillRecord.Rcpt_Country = LookupListsService.GetByCountryNameCountryRecord(_FullQuotationRecord.QuoteHeader.DestinationCountry).ID
            _WaybillRecord.Rcpt_City = _FullQuotationRecord.QuoteHeader.DestinationCity
            _WaybillRecord.Rcpt_State = _FullQuotationRecord.QuoteHeader.DestinationState
            _WaybillRecord.Rcpt_Zip = _FullQuotationRecord.QuoteHeader.DestinationPostCode
            _WaybillRecord.Product_Group = _FullQuotationRecord.QuoteHeader.ProductGroup
            _WaybillRecord.Product = _QuoteDetailRecord.ProductType
            _WaybillRecord.Services = _FullQuotationRecord.QuoteHeader.Services
            _WaybillRecord.Dimensions = _QuoteDetailRecord.Dimensions
            ' Me is passed to ShowEdit, and Using disposes the entry form once ShowEdit returns.
            Using _ShipmentEntryForm As New ShipmentEntryForm()
                _ShipmentEntryForm.ShowEdit(_WaybillRecord, Me)
            End Using
        End If
    End Sub
#End Region

    Private Sub bbiPrint_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrint.ItemClick
        ' Nothing here means no quotation was found on Load, so there is nothing to print.
        If _FullQuotationRecord Is Nothing Then
            Exit Sub
        End If
        ' The report is looked up by the loaded header's ID and disposed after the preview dialog
        ' closes.
        Using QuoteReport = QuotesService.GetQuotationReport(_FullQuotationRecord.QuoteHeader.ID)
            QuoteReport.ShowPreviewDialog()
        End Using
    End Sub

    Private Sub bbiCancel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCancel.ItemClick
        Me.Close()
    End Sub

#End Region

#Region "Private Methods"

    Private Sub LoadFullQuotation()
        ' The Int32 is tested as a Boolean, so any nonzero ID loads by ID, and 0 loads by
        ' reference instead.
        If _QuoteHeaderID Then
            _FullQuotationRecord = QuotesService.GetOne(_QuoteHeaderID)
        Else
            _FullQuotationRecord = QuotesService.GetOne(_QuotationHeaderReference)
        End If
    End Sub

    ''' <summary>
    ''' Fills the _Services field with every service for the given product group; BindFullQuotations
    ''' then filters it.
    ''' </summary>
    Private Sub LoadServices(ByVal ProductGroup As String)
        _Services = LookupListsService.GetByProductGroupServiceRecords(ProductGroup)
    End Sub

    Private Sub BindFullQuotations()
        ' If no quotation was loaded, every control is left blank.
        If _FullQuotationRecord IsNot Nothing Then
            txtReference.Text = _FullQuotationRecord.QuoteHeader.Reference
            ' "hh" is a 12-hour clock and "tt" adds the AM/PM marker.
            txtEntryDateTime.Text = String.Format("{0} at {1}", _FullQuotationRecord.QuoteHeader.EntryDateTime.ToString("MMM dd, yyyy"), _FullQuotationRecord.QuoteHeader.EntryDateTime.ToString("hh:mm:ss tt"))
            txtComments.Text = _FullQuotationRecord.QuoteHeader.Comments
            txtAccountNumber.Text = _FullQuotationRecord.QuoteHeader.AccountNumber
            txtOriginCountry.Text = _FullQuotationRecord.QuoteHeader.OriginCountry
            txtOriginCity.Text = _FullQuotationRecord.QuoteHeader.OriginCity
            txtOriginZipCode.Text = _FullQuotationRecord.QuoteHeader.OriginPostCode
            txtOriginState.Text = _FullQuotationRecord.QuoteHeader.OriginState
            txtDestinationCountry.Text = _FullQuotationRecord.QuoteHeader.DestinationCountry
            txtDestinationCity.Text = _FullQuotationRecord.QuoteHeader.DestinationCity
            txtDestinationZipCode.Text = _FullQuotationRecord.QuoteHeader.DestinationPostCode
            txtDestinationState.Text = _FullQuotationRecord.QuoteHeader.DestinationState
            ' Services are stored as comma-separated codes, e.g. "A,,B" splits into {"A","B"} with
            ' the empty entry dropped. Codes are matched against each service record's Service,
            ' and names are listed in lookup-list order, so unknown codes are skipped.
            If Not String.IsNullOrEmpty(_FullQuotationRecord.QuoteHeader.Services) Then
                LoadServices(_FullQuotationRecord.QuoteHeader.ProductGroup)
                Dim _Services As String() = _FullQuotationRecord.QuoteHeader.Services.Split(New String() {","}, StringSplitOptions.RemoveEmptyEntries)
                Dim _ServicesList As List(Of Elsazo.ClientApps.ClickToShip.Lib.DataEntities.ServiceRecord) = Me._Services.Where(Function(_Service) _Services.Contains(_Service.Service)).Select(Function(_Service) _Service).ToList()
                For Each _Service As Elsazo.ClientApps.ClickToShip.Lib.DataEntities.ServiceRecord In _ServicesList
                    lbServices.Items.Add(_Service.ServiceName)
                Next
            End If
            ' FormatNumber keeps two decimals, e.g. 1500 with currency USD shows as 1,500.00 USD
            ' under typical regional settings.
            txtCODAmount.Text = String.Format("{0} {1}", FormatNumber(_FullQuotationRecord.QuoteHeader.CODAmount, 2), _FullQuotationRecord.QuoteHeader.CODCurrency)
            txtInsuranceAmount.Text = String.Format("{0} {1}", FormatNumber(_FullQuotationRecord.QuoteHeader.InsuranceAmount, 2), _FullQuotationRecord.QuoteHeader.InsuranceCurrency)
            ' The double-click handler reads the selected row's QuoteDetailRecord from the grid, so
            ' it relies on this same list being the grid source.
            grdDetails.DataSource = _FullQuotationRecord.QuoteDetails
            grdDetails.RefreshDataSource()
        End If
    End Sub

    Private Sub LoadAddressBook()
        ' Looked up by the quotation header's account number, with _Contacts passed along to the
        ' service.
        _AddressBook = AddressBookService.GetByAccountNumberAddressBookRecord(_FullQuotationRecord.QuoteHeader.AccountNumber, _Contacts)
    End Sub

#End Region

End Class
