' Keeps address-book companies (AddressBookRecord), their department contacts
' (DepartmentContactRecord) and their category links (AddressBookVsCategoryRecord rows pointing at
' AddressBookCategoryRecord) in the DBAddressbook store. Most public methods open their own
' DBAddressbook and hand it to a Friend overload, so nested steps such as searching, validating
' and saving share one connection; the public save and delete paths finish with
' CompleteTransaction. Shared fields cache the default shipper and default consignee with their
' contacts. Every save that reaches the write step rebuilds these caches, deletion clears the
' consignee cache, and restore clears all of them. The class can also upload the whole database
' file GZip-compressed through Proxy.Client and write a downloaded copy back over it.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Enums
Imports Elsazo.ClientApps.Lib
Imports Elsazo.ClientApps.Lib.Framework
Imports Z.ExtensionMethods

Namespace Services
''' <summary>
''' All members are Shared, so the cached defaults below are one copy for the whole process, seen by
''' every caller.
''' </summary>
Public Class AddressBookService
#Region "Public Methods"
#Region "Delete functions"
    ''' <summary>
    ''' This function allows the deletion of the selector records.
    ''' </summary>
    ''' <param name="AddressBookFlatRecords"></param>
    ''' <returns></returns>
    Public Shared Function DeleteAddressBookRecords(ByVal AddressBookFlatRecords As List(Of AddressBookFlatRecord)) As FunctionResponse
        ' Errors are collected, not thrown, and a failing row is skipped while the rest of the
        ' batch goes on, so a response can carry errors even though other rows were deleted.
        Dim Response As New FunctionResponse
        Using DB As New ClicktoShip.DBs.DBAddressbook(True)
            For Each AddressBookFlatRecordItem In AddressBookFlatRecords
                ' A company flagged as default shipper is never deleted from here; the error
                ' argument reads "CompanyName - ContactName".
                If AddressBookFlatRecordItem.Default_Shpr Then
                    Response.AddErrorCode(New ErrorCode("CannotDeleteDefaultShipper",
                                                        New String() {AddressBookFlatRecordItem.CompanyName + " - " + AddressBookFlatRecordItem.ContactName}))
                    Continue For
                End If
                ' A company's default contact may only go when it is the company's last contact.
                ' Example: the company has 3 contacts, so the count is 3, the error is added and
                ' nothing is deleted for this row. The flat record's ID is the company ID, which
                ' is why it is matched against Company_ID.
                If (AddressBookFlatRecordItem.DefaultDept) Then
                    Dim RecordCount = DB.DB.ExecuteScalar("SELECT COUNT(*) FROM DepartmentsContacts WHERE Company_ID = " & AddressBookFlatRecordItem.ID.ToString)
                    If CInt(RecordCount) = 1 Then
                        DB.DB.ExecuteNonQuery("DELETE FROM DepartmentsContacts WHERE ID = " & AddressBookFlatRecordItem.ContactID.ToString)
                    Else
                        Response.AddErrorCode(New ErrorCode("CannotDeleteDefaultContactForCompany",
                                                            New String() {AddressBookFlatRecordItem.ContactName, AddressBookFlatRecordItem.CompanyName}))
                        Continue For
                    End If

                Else
                    ' A non-default contact is deleted by its own ContactID, with no count check.
                    DB.DB.ExecuteNonQuery("DELETE FROM DepartmentsContacts WHERE ID = " & AddressBookFlatRecordItem.ContactID.ToString)
                End If
                ' The count is taken again after the contact delete, and the company row goes once
                ' it has no contacts left. Example: a company with one default contact gives count
                ' 1, that contact is deleted, the recount is 0 and the AddressBook row is deleted
                ' as well.
                Dim RecordCount1 = DB.DB.ExecuteScalar("SELECT COUNT(*) FROM DepartmentsContacts WHERE Company_ID = " & AddressBookFlatRecordItem.ID.ToString)
                If CInt(RecordCount1) = 0 Then
                    DB.DB.ExecuteNonQuery("DELETE FROM AddressBook WHERE ID = " & AddressBookFlatRecordItem.ID.ToString)
                    ' Drop the cached consignee when its company was just removed, so
                    ' GetDefaultReceiver searches again. The shipper cache needs no such step
                    ' because default shippers are skipped above.
                    If _DefaultConsignee IsNot Nothing AndAlso _DefaultConsignee.ID = AddressBookFlatRecordItem.ID Then
                        _DefaultConsignee = Nothing
                        _DefaultConsigneeContacts = Nothing
                    End If
                End If
            Next
            ' Runs once after the loop, so the deletions of the whole batch are finished together.
            DB.DB.CompleteTransaction()
        End Using
        Return Response
    End Function
#End Region

#Region "Get Functions"

    ''' <summary>
    ''' Cached default shipper shared by all callers; Nothing means nothing has been loaded yet or
    ''' no default was found. It is filled by GetDefaultShipper and at the end of a save, and
    ''' cleared by GetAddressBook.
    ''' </summary>
    Private Shared _DefaultShipper As AddressBookRecord
    ''' <summary>
    ''' Contacts of the cached default shipper. GetDefaultShipper treats Nothing here as a reason to
    ''' search again.
    ''' </summary>
    Private Shared _DefaultShipperContacts As List(Of DepartmentContactRecord)
    ''' <summary>
    ''' Cached default consignee, kept the same way as the shipper pair, and also cleared by
    ''' DeleteAddressBookRecords.
    ''' </summary>
    Private Shared _DefaultConsignee As AddressBookRecord
    Private Shared _DefaultConsigneeContacts As List(Of DepartmentContactRecord)
    Private Shared _Shippers As Dictionary(Of String, AddressBookRecord)

    ''' <summary>
    ''' This function searches for a company based on the shipper account number.
    ''' </summary>
    ''' <param name="AccountNumber"></param>
    ''' <returns></returns>
    Public Shared Function GetByAccountNumberAddressBookRecord(ByVal AccountNumber As String) As AddressBookRecord
        Using DB As New ClicktoShip.DBs.DBAddressbook(False)
            ' Returns the first company whose Shpr_Acct_No equals AccountNumber, or Nothing when
            ' there is none; when several match, SelectAll's order decides which one comes back.
            Return DB.DB.SelectAll(Of AddressBookRecord)("Shpr_Acct_No", AccountNumber).FirstOrDefault
        End Using
    End Function

    ''' <summary>
    ''' Same lookup, and it also replaces Contacts with that company's contacts. When no company
    ''' matches, Contacts is left as the caller passed it.
    ''' </summary>
    Public Shared Function GetByAccountNumberAddressBookRecord(ByVal AccountNumber As String, ByRef Contacts As List(Of DepartmentContactRecord)) As AddressBookRecord
        Using DB As New ClicktoShip.DBs.DBAddressbook(False)
            Dim Company = DB.DB.SelectAll(Of AddressBookRecord)("Shpr_Acct_No", AccountNumber).FirstOrDefault
            If Not Company Is Nothing Then
                Contacts = DB.DB.SelectAll(Of DepartmentContactRecord)("Company_ID", Company.ID)
            End If
            Return Company
        End Using
    End Function

    ''' <summary>
    ''' Allows the receival of address book compnay based on shipper reference number.
    ''' </summary>
    ''' <param name="AddressBookRecordReference"></param>
    ''' <returns></returns>
    Public Shared Function GetByReferenceAddressBookRecord(ByVal AddressBookRecordReference As String) As List(Of AddressBookFlatRecord)
        ' Flattens the result into one row per contact per matching company. Example: two
        ' companies share the reference and have 2 and 3 contacts, giving 5 rows. A company with
        ' no contacts yields no row.
        Using DB As New ClicktoShip.DBs.DBAddressbook(False)
            Dim lstResults As New List(Of AddressBookFlatRecord)
            Dim AddressBookRecords = DB.DB.SelectAll(Of AddressBookRecord)("Company_Ref", AddressBookRecordReference)
            For Each AddressRecordItem In AddressBookRecords
                Dim DepartmentContacts = DB.DB.SelectAll(Of DepartmentContactRecord)("Company_ID", AddressRecordItem.ID)
                ' Categories are read once per company through the public overload, which opens
                ' its own connection instead of using DB.
                Dim AddressBookCategories = GetByAddressBookIDCategoryRecords(AddressRecordItem.ID)
                For Each subItm In DepartmentContacts
                    Dim AddressBookSelectorRecord As New AddressBookFlatRecord
                    ' Reset for each contact, so every flat row gets the company's full category
                    ' list.
                    Dim strCategory As String = ""
                    ' Each IIf turns a Nothing column into "", so these text fields of the flat
                    ' row are never Nothing.
                    AddressBookSelectorRecord.Address = IIf(AddressRecordItem.Address_Line_1 Is Nothing, "", AddressRecordItem.Address_Line_1)
                    AddressBookSelectorRecord.City = IIf(AddressRecordItem.City Is Nothing, "", AddressRecordItem.City)
                    AddressBookSelectorRecord.CompanyName = IIf(AddressRecordItem.Company_Name Is Nothing, "", AddressRecordItem.Company_Name)
                    AddressBookSelectorRecord.ContactID = subItm.ID
                    AddressBookSelectorRecord.ContactName = IIf(subItm.Dept_ContactName Is Nothing, "", subItm.Dept_ContactName)
                    AddressBookSelectorRecord.DepartmentName = IIf(subItm.Dept_Name Is Nothing, "", subItm.Dept_Name)
                    AddressBookSelectorRecord.Fax = IIf(AddressRecordItem.Fax_No Is Nothing, "", AddressRecordItem.Fax_No)
                    AddressBookSelectorRecord.ID = AddressRecordItem.ID
                    AddressBookSelectorRecord.PostCode = IIf(AddressRecordItem.Post_Code Is Nothing, "", AddressRecordItem.Post_Code)
                    AddressBookSelectorRecord.Telephone = IIf(AddressRecordItem.Tel_No Is Nothing, "", AddressRecordItem.Tel_No)
                    AddressBookSelectorRecord.AccountNumber = IIf(AddressRecordItem.Shpr_Acct_No Is Nothing, "", AddressRecordItem.Shpr_Acct_No)
                    AddressBookSelectorRecord.State = IIf(AddressRecordItem.State Is Nothing, "", AddressRecordItem.State)
                    AddressBookSelectorRecord.Country = IIf(AddressRecordItem.Country_Code Is Nothing, "", AddressRecordItem.Country_Code)
                    AddressBookSelectorRecord.Email = IIf(AddressRecordItem.E_Mail Is Nothing, "", AddressRecordItem.E_Mail)
                    AddressBookSelectorRecord.Reference = IIf(AddressRecordItem.Company_Ref Is Nothing, "", AddressRecordItem.Company_Ref)
                    AddressBookSelectorRecord.Is_Consignee = AddressRecordItem.Is_Consignee
                    AddressBookSelectorRecord.Is_Shipper = AddressRecordItem.Is_Shipper
                    AddressBookSelectorRecord.ContactEmail = IIf(subItm.Dept_ContactEmail Is Nothing, "", subItm.Dept_ContactEmail)
                    AddressBookSelectorRecord.ContactMobile = IIf(subItm.Dept_ContactMobile Is Nothing, "", subItm.Dept_ContactMobile)
                    AddressBookSelectorRecord.ContactPhone = IIf(subItm.Dept_ContactPhone Is Nothing, "", subItm.Dept_ContactPhone)
                    AddressBookSelectorRecord.ContactPhoneExt = IIf(subItm.Dept_ContactExtension Is Nothing, "", subItm.Dept_ContactExtension)
                    AddressBookSelectorRecord.ContactTitle = IIf(subItm.Dept_ContactTitle Is Nothing, "", subItm.Dept_ContactTitle)
                    AddressBookSelectorRecord.Country_Name = LookupListsService.GetByCountryCodeCountryRecord(AddressRecordItem.Country_Code).Country_Name
                    AddressBookSelectorRecord.DefaultDept = subItm.Dept_Default
                    ' Joins the names with commas and then trims the trailing comma. Example:
                    ' categories A and B build "A,B," and end as "A,B"; with no categories the
                    ' result is "".
                    For Each AddressBookCategoryRecordItem In AddressBookCategories
                        strCategory = strCategory & AddressBookCategoryRecordItem.Name & ","
                    Next
                    Dim chrs() As Char = {","c}
                    AddressBookSelectorRecord.Categories = strCategory.TrimEnd(chrs)
                    lstResults.Add(AddressBookSelectorRecord)
                Next
            Next
            Return lstResults
        End Using
    End Function
    ''' <summary>
    ''' Retrieves a single address book information for relaodding the selected information in the addressbook contacts
    ''' </summary>
    ''' <param name="ID"></param>
    ''' <param name="DepartmentContactRecords"></param>
    ''' <param name="AddressBookCateoryRecords"></param>
    ''' <returns></returns>
    Public Shared Function GetByIDAddressBookRecord(ByVal ID As Integer,
                                                    ByRef DepartmentContactRecords As List(Of DepartmentContactRecord),
                                                    Optional ByRef AddressBookCateoryRecords As List(Of AddressBookCategoryRecord) = Nothing) As AddressBookRecord
        ' Opens a read connection and delegates to the Friend overload below.
        Using DB As New ClicktoShip.DBs.DBAddressbook(False)
            Return GetByIDAddressBookRecord(ID, DepartmentContactRecords, AddressBookCateoryRecords, DB)
        End Using
    End Function

    Friend Shared Function GetByIDAddressBookRecord(ByVal ID As Integer,
                                                    ByRef DepartmentContactRecords As List(Of DepartmentContactRecord),
                                                    ByRef AddressBookCateoryRecords As List(Of AddressBookCategoryRecord),
                                                    ByVal DB As ClicktoShip.DBs.DBAddressbook) As AddressBookRecord
        ' The company is fetched by key, the contact list is replaced outright, and the category
        ' list is appended to. A list passed in keeps its items; Nothing is swapped for a new list
        ' that is handed back through ByRef.
        Dim Response = DB.DB.SelectByKey(Of AddressBookRecord)(ID)
        DepartmentContactRecords = DB.DB.SelectAll(Of DepartmentContactRecord)("Company_ID", ID)
        Dim DepartmentsAbkCatResults = DB.DB.SelectAll(Of AddressBookVsCategoryRecord)("Company_ID", ID)
        If AddressBookCateoryRecords Is Nothing Then
            AddressBookCateoryRecords = New List(Of AddressBookCategoryRecord)
        End If
        For Each DepartmentAbkCateoryResults In DepartmentsAbkCatResults
            ' Each link is resolved to its category with its own key lookup, so there is one query
            ' per link.
            Dim CategroyResult = DB.DB.SelectByKey(Of AddressBookCategoryRecord)(DepartmentAbkCateoryResults.Category_ID)
            AddressBookCateoryRecords.Add(CategroyResult)
        Next
        Return Response
    End Function
#End Region

#Region "Save functions"

    Public Shared Function SaveAddressBookRecord(ByRef AddressBookRecord As AddressBookRecord, ByRef DepartmentContactRecords As List(Of DepartmentContactRecord), Optional ByRef AddressBookCategoryRecords As List(Of AddressBookCategoryRecord) = Nothing, Optional ByVal MergeDuplicate As Boolean = False, Optional ByRef OperationStatus As Integer = 0) As FunctionResponse
        Dim Response As New FunctionResponse
        ' The Friend overload does all the checks and writes on this connection;
        ' CompleteTransaction runs after it returns. OperationStatus comes back as 1 for an update
        ' and 0 for an insert.
        Using DB As New ClicktoShip.DBs.DBAddressbook(True)
            Response = SaveAddressBookRecord(AddressBookRecord, DepartmentContactRecords, AddressBookCategoryRecords, MergeDuplicate, DB, OperationStatus)
            DB.DB.CompleteTransaction()
        End Using
        Return Response
    End Function


    ''' <summary>
    ''' The cached path is used only when both the shipper and its contacts are cached. A cached
    ''' shipper without contacts, or no cached shipper at all, triggers a fresh search. Contacts and
    ''' categories load only into non-Nothing lists, so a call with Nothing lists caches Nothing
    ''' contacts and the next call searches again. The cache then holds the caller's own list
    ''' object.
    ''' </summary>
    Friend Shared Function GetDefaultShipper(ByRef DepartmentContactRecords As List(Of DepartmentContactRecord), ByRef AddressBookCategoryRecords As List(Of AddressBookCategoryRecord), ByVal DB As ClicktoShip.DBs.DBAddressbook) As AddressBookRecord
        If _DefaultShipper IsNot Nothing Then
            If _DefaultShipperContacts Is Nothing Then
                ' SingleOrDefault gives Nothing when no row has Default_Shpr set and throws when
                ' more than one has, so at most one default shipper is expected.
                _DefaultShipper = SearchAddressBookRecords(New Framework.SearchOptions("Default_Shpr", True), DepartmentContactRecords, AddressBookCategoryRecords, DB).SingleOrDefault
                _DefaultShipperContacts = DepartmentContactRecords
            End If
            ' On the cached path only the contacts come back; AddressBookCategoryRecords is left
            ' as passed.
            DepartmentContactRecords = _DefaultShipperContacts
            Return _DefaultShipper
        Else
            _DefaultShipper = SearchAddressBookRecords(New Framework.SearchOptions("Default_Shpr", True), DepartmentContactRecords, AddressBookCategoryRecords, DB).SingleOrDefault
            _DefaultShipperContacts = DepartmentContactRecords
            Return _DefaultShipper
        End If
    End Function

    Public Shared Function GetDefaultShipper(ByRef DepartmentContactRecords As List(Of DepartmentContactRecord), ByRef AddressBookCategoryRecords As List(Of AddressBookCategoryRecord)) As AddressBookRecord
        ' Opens a read connection and delegates to the Friend overload above.
        Using DB As New ClicktoShip.DBs.DBAddressbook(False)
            Return GetDefaultShipper(DepartmentContactRecords, AddressBookCategoryRecords, DB)
        End Using
    End Function

    ''' <summary>
    ''' Allows the recevial of the default receiver information.
    ''' </summary>
    ''' <param name="DepartmentContactRecords"></param>
    ''' <param name="AddressBookCategoryRecords"></param>
    ''' <returns></returns>
    Friend Shared Function GetDefaultReceiver(ByRef DepartmentContactRecords As List(Of DepartmentContactRecord), ByRef AddressBookCategoryRecords As List(Of AddressBookCategoryRecord), ByVal DB As ClicktoShip.DBs.DBAddressbook) As AddressBookRecord
        ' Same caching rules as GetDefaultShipper, applied to the Default_Cons flag and the
        ' consignee pair.
        If _DefaultConsignee IsNot Nothing Then
            If _DefaultConsigneeContacts Is Nothing Then
                _DefaultConsignee = SearchAddressBookRecords(New Framework.SearchOptions("Default_Cons", True), DepartmentContactRecords, AddressBookCategoryRecords, DB).SingleOrDefault
                _DefaultConsigneeContacts = DepartmentContactRecords
            End If
            DepartmentContactRecords = _DefaultConsigneeContacts
            Return _DefaultConsignee
        Else
            _DefaultConsignee = SearchAddressBookRecords(New Framework.SearchOptions("Default_Cons", True), DepartmentContactRecords, AddressBookCategoryRecords, DB).SingleOrDefault
            _DefaultConsigneeContacts = DepartmentContactRecords
            Return _DefaultConsignee
        End If
    End Function

    ''' <summary>
    ''' Allows the receival of the default consignee information.
    ''' </summary>
    ''' <param name="DepartmentContactRecords"></param>
    ''' <param name="AddressBookCategoryRecords"></param>
    ''' <returns></returns>
    Public Shared Function GetDefaultReceiver(ByRef DepartmentContactRecords As List(Of DepartmentContactRecord), ByRef AddressBookCategoryRecords As List(Of AddressBookCategoryRecord)) As AddressBookRecord
        ' Opens a read connection and delegates to the Friend overload above.
        Using DB As New ClicktoShip.DBs.DBAddressbook(False)
            Return GetDefaultReceiver(DepartmentContactRecords, AddressBookCategoryRecords, DB)
        End Using
    End Function


    Public Shared Function GetDepartmentsContancts(AddressBookID As Integer) As List(Of DepartmentContactRecord)
        Dim listDCR As List(Of DepartmentContactRecord) = Nothing
        Using DB As New ClicktoShip.DBs.DBAddressbook(False)
            ' The contacts are copied into a list created here, so the caller gets an empty list
            ' when the company has none.
            listDCR = New List(Of DepartmentContactRecord)
            listDCR.AddRange(DB.DB.SelectAll(Of ClicktoShip.Lib.DataEntities.DepartmentContactRecord)("Company_ID", AddressBookID))
        End Using
        Return listDCR
    End Function
    ''' <summary>
    ''' Performs a search in the address book table based on the given search criterias.
    ''' </summary>
    ''' <param name="SearchOptions"></param>
    ''' <returns></returns>
    Friend Shared Function SearchAddressBookRecords(ByVal SearchOptions As Framework.SearchOptions, ByRef DepartmentContactRecords As List(Of DepartmentContactRecord), ByRef AddressBookCategoryRecords As List(Of AddressBookCategoryRecord), ByVal DB As ClicktoShip.DBs.DBAddressbook) As List(Of AddressBookRecord)
        ' Contacts and categories of every match are appended, not assigned, to the lists passed
        ' in, and Nothing skips loading them. With several matches, all contacts end up mixed in
        ' one list and only Company_ID tells them apart.
        Dim Response = DB.DB.SelectAll(Of AddressBookRecord)(SearchOptions)
        For Each resp In Response
            If DepartmentContactRecords IsNot Nothing Then
                DepartmentContactRecords.AddRange(DB.DB.SelectAll(Of DepartmentContactRecord)("Company_ID", resp.ID))
            End If
            If AddressBookCategoryRecords IsNot Nothing Then
                ' Categories come through the public overload, which opens its own connection
                ' rather than using DB.
                AddressBookCategoryRecords.AddRange(GetByAddressBookIDCategoryRecords(resp.ID))
            End If
        Next
        Return Response
    End Function

    Friend Shared Function SaveAddressBookRecord(ByRef AddressBookRecord As AddressBookRecord, ByRef DepartmentContactRecords As List(Of DepartmentContactRecord), ByRef AddressBookCategoryRecords As List(Of AddressBookCategoryRecord), ByVal MergeDuplicate As Boolean, ByVal DB As ClicktoShip.DBs.DBAddressbook, Optional ByRef OperationStatus As Integer = 0) As FunctionResponse
        Dim Response As New FunctionResponse
        Dim CountryRecord As CountryRecord = Nothing
        ' Validate country name
        If Not String.IsNullOrEmpty(AddressBookRecord.Country_Code) Then
            ' Trim is used only for the length test: a value of two characters after trimming is
            ' looked up as a code, anything longer as a country name, and the lookup receives the
            ' value as it was given.
            If AddressBookRecord.Country_Code.Trim.Length() = 2 Then
                CountryRecord = LookupListsService.GetByCountryCodeCountryRecord(AddressBookRecord.Country_Code)
            Else
                CountryRecord = LookupListsService.GetByCountryNameCountryRecord(AddressBookRecord.Country_Code)
            End If
        End If
        ' Assign country code/name
        If CountryRecord IsNot Nothing Then
            ' On a match the code is replaced by the record's ID and the name is filled in. With
            ' no match, or an empty value, both are cleared, so an unknown country reaches
            ' validation as an empty code.
            AddressBookRecord.Country_Code = CountryRecord.ID
            AddressBookRecord.Country_Name = CountryRecord.Country_Name
        Else
            AddressBookRecord.Country_Code = String.Empty
            AddressBookRecord.Country_Name = String.Empty
        End If

        ' Validation gathers every failure of the company and all its contacts before returning,
        ' so the caller sees them all at once and nothing is written when any fails.
        Dim Session As New ValidationSession
        Session.ValidateControl(AddressBookRecord.Company_Ref, "Reference", DataType.ControlText, True)
        Session.ValidateControl(AddressBookRecord.Company_Name, "Company Name", DataType.ControlText)
        Session.ValidateControl(AddressBookRecord.Address_Line_1, "Address Line 1")
        Session.ValidateControl(AddressBookRecord.Country_Code, "Country")
        Session.ValidateControl(AddressBookRecord.City, "City")
        Session.ValidateControl(AddressBookRecord.State, "State", DataType.ControlText, True)
        Session.ValidateControl(AddressBookRecord.Tel_No, "Company Phone", DataType.ControlPhone)
        Session.ValidateControl(AddressBookRecord.Fax_No, "Company Fax", DataType.ControlPhone, True)
        Session.ValidateControl(AddressBookRecord.E_Mail, "Company email", DataType.ControlEmail, True)
        ' Runs after the country normalization above, so it receives the looked-up code together
        ' with Post_Code.
        Session.ValidateControl(AddressBookRecord.Country_Code, "Zip Code", DataType.ControlZipCode, True, AddressBookRecord.Post_Code)
        For Each DCR As DepartmentContactRecord In DepartmentContactRecords
            Session.ValidateControl(DCR.Dept_ContactName, "Contact Name")
            Session.ValidateControl(DCR.Dept_ContactTitle, "Contact Title", DataType.ControlText, True)
            Session.ValidateControl(DCR.Dept_ContactEmail, "Contact Email", DataType.ControlEmail, True)
            Session.ValidateControl(DCR.Dept_ContactPhone, "Contact Phone", DataType.ControlPhone)
            Session.ValidateControl(DCR.Dept_ContactExtension, "Contact Tel. Ext.", DataType.ControlNumeric, True)
            Session.ValidateControl(DCR.Dept_ContactMobile, "Contact Mobile", DataType.ControlPhone, True)
        Next
        If Session.HasErrors Then
            Response.AddErrorCodes(Session.ErrorCodes)
            Return Response
        End If

        ' Merging applies only to new records (ID 0). The first stored company with the same
        ' Company_Name and normalized Country_Code takes the incoming data.
        If AddressBookRecord.ID = 0 AndAlso MergeDuplicate Then
            Dim dcrs As New List(Of DepartmentContactRecord)
            Dim cats As New List(Of AddressBookCategoryRecord)
            Dim companyFromAdd = SearchAddressBookRecords(New Framework.SearchOptions With
        {
            .FilterOptions = New List(Of FilterByOptions) From
                             {
                                 New FilterByOptions("Company_Name", FilterByOptions.FilterOperatorOptions.EqualsTo, AddressBookRecord.Company_Name),
                                 New FilterByOptions("Country_Code", FilterByOptions.FilterOperatorOptions.EqualsTo, AddressBookRecord.Country_Code)
                             }
        }, dcrs, cats, DB).FirstOrDefault

            ' The incoming contacts are appended with Dept_Default cleared, so the existing
            ' company keeps its default contact.
            If companyFromAdd IsNot Nothing Then
                '' merge department/contacts
                For Each dcr As DepartmentContactRecord In DepartmentContactRecords
                    dcr.Dept_Default = False
                    dcrs.Add(dcr)
                Next

                ' Only these address fields are copied. Name and country already match, and the
                ' existing record keeps its other fields, such as the default flags and account
                ' number. Categories come from the existing company (cats), not from
                ' AddressBookCategoryRecords.
                companyFromAdd.Address_Line_1 = AddressBookRecord.Address_Line_1
                companyFromAdd.City = AddressBookRecord.City
                companyFromAdd.Company_Ref = AddressBookRecord.Company_Ref
                companyFromAdd.E_Mail = AddressBookRecord.E_Mail
                companyFromAdd.Fax_No = AddressBookRecord.Fax_No
                companyFromAdd.Post_Code = AddressBookRecord.Post_Code
                companyFromAdd.State = AddressBookRecord.State
                companyFromAdd.Tel_No = AddressBookRecord.Tel_No

                ' The nested call goes through the public overload, so it opens its own
                ' DBAddressbook and completes apart from DB. Its response is returned as this
                ' call's response. OperationStatus is whatever the nested save set.
                Response = SaveAddressBookRecord(companyFromAdd, dcrs, cats, False, OperationStatus)
                ' The caller's AddressBookRecord is not replaced and keeps ID 0. In the nested
                ' update, incoming contacts whose names match a stored contact are skipped by the
                ' name check further down.
                Return Response
            End If
        End If

        ' Reference uniqueness is checked only for new records with a non-empty Company_Ref; one
        ' existing row with the same Company_Ref is enough to refuse the save.
        If AddressBookRecord.ID = 0 Then
            If Not String.IsNullOrEmpty(AddressBookRecord.Company_Ref) Then
                Dim abkSearchOptions As New Framework.SearchOptions

                Dim CurrentAbkLst = DB.DB.SelectAll(Of AddressBookRecord)("Company_Ref", AddressBookRecord.Company_Ref)
                If CurrentAbkLst.Count > 0 Then
                    Response.AddErrorCode(New ErrorCode("AddressBookReferenceExists",
                                                        New String() {AddressBookRecord.Company_Ref}))
                    Return Response
                End If
            End If
        End If
        ' A record may become default shipper only in the settings country. When a default already
        ' exists and the countries match, the caches point at this record and every stored
        ' Default_Shpr flag is cleared. This runs before the Update or Add below, so this record's
        ' own flag is written back as True afterwards. The caches are rebuilt from the database at
        ' the end anyway.
        If AddressBookRecord.Default_Shpr Then
            ' Passing Nothing lists means the search loads no contacts or categories.
            If GetDefaultShipper(Nothing, Nothing, DB) IsNot Nothing Then
                If SettingsService.GetSettings().Country_Code = AddressBookRecord.Country_Code Then
                    _DefaultShipper = AddressBookRecord
                    _DefaultShipperContacts = GetByCompanyIDDepartmentContactRecords(AddressBookRecord.ID)
                    ' reset all defaults
                    For Each defaultRec In DB.DB.SelectAll(Of AddressBookRecord)("Default_Shpr", True)
                        defaultRec.Default_Shpr = False
                        DB.DB.Update(defaultRec)
                    Next
                Else
                    ' An existing default plus a country other than the settings country refuses
                    ' the save before anything is written.
                    Response.AddErrorCode(New ErrorCode("CannotSetAsDefaultShipper", Nothing))
                    Return Response
                End If
            End If
            ' With no existing default, a record whose country differs from a non-Nothing settings
            ' country is still refused. Example: settings country X and record country Y give the
            ' error.
            If SettingsService.GetSettings().Country_Code <> AddressBookRecord.Country_Code AndAlso SettingsService.GetSettings().Country_Code IsNot Nothing AndAlso SettingsService.GetSettings().Country_Code <> AddressBookRecord.Country_Code Then
                Response.AddErrorCode(New ErrorCode("CannotSetDifferentCountryForDefaultShipper", Nothing))
                Return Response
            End If
        End If

        ' An account number is refused on a record that is not the default shipper and lies
        ' outside the settings country, but only while some default shipper exists.
        If Not String.IsNullOrEmpty(AddressBookRecord.Shpr_Acct_No) Then
            Dim defaultShipper = GetDefaultShipper(Nothing, Nothing, DB)
            If defaultShipper IsNot Nothing AndAlso defaultShipper.ID <> AddressBookRecord.ID AndAlso SettingsService.GetSettings().Country_Code <> AddressBookRecord.Country_Code Then
                Response.AddErrorCode(New ErrorCode("CannotSaveAddressForSelectedAccount", Nothing))
                Return Response
            End If
        End If

        ' The consignee has no country rule. Stored Default_Cons flags are cleared only when
        ' another company is the current default; the public GetDefaultReceiver used here opens
        ' its own connection.
        If AddressBookRecord.Default_Cons Then
            Dim defaultConsinee = GetDefaultReceiver(Nothing, Nothing)
            If defaultConsinee IsNot Nothing AndAlso defaultConsinee.ID <> AddressBookRecord.ID Then
                _DefaultConsignee = AddressBookRecord
                _DefaultConsigneeContacts = GetByCompanyIDDepartmentContactRecords(AddressBookRecord.ID)
                ' reset all defaults
                For Each defaultRec In DB.DB.SelectAll(Of AddressBookRecord)("Default_Cons", True)
                    defaultRec.Default_Cons = False
                    DB.DB.Update(defaultRec)
                Next
            End If
        End If

        ' Update path. The passed contact list is the full wanted set, so stored contacts whose
        ' IDs are missing from it are deleted. Example: stored IDs 5, 6, 7 and passed IDs 5, 7
        ' plus a new 0 mean 6 is deleted.
        If AddressBookRecord.ID <> 0 Then
            DB.DB.Update(AddressBookRecord)
            OperationStatus = 1
            Dim DBDepartments = DB.DB.SelectAll(Of DepartmentContactRecord)("Company_ID", AddressBookRecord.ID)
            For Each DBDepartmentItm In DBDepartments
                Dim isExists As Boolean = False
                For Each DepartmentContactRecordItm In DepartmentContactRecords
                    If DBDepartmentItm.ID = DepartmentContactRecordItm.ID Then
                        isExists = True
                        Exit For
                    End If
                Next
                If Not isExists Then
                    DB.DB.Delete(DBDepartmentItm)
                End If
            Next
            '' save department information
            For Each DepartmentContactRecordItm In DepartmentContactRecords
                DepartmentContactRecordItm.Company_ID = AddressBookRecord.ID
                Dim IsUsrNew As Boolean = True
                If DepartmentContactRecordItm.ID = 0 Then
                    For Each DBDept In DBDepartments
                        If String.Equals(DepartmentContactRecordItm.Dept_ContactName, DBDept.Dept_ContactName, StringComparison.OrdinalIgnoreCase) Then
                            IsUsrNew = False
                            Exit For
                        End If
                    Next
                    If (IsUsrNew) Then
                        DB.DB.Add(DepartmentContactRecordItm)
                    End If
                Else
                    DB.DB.Update(DepartmentContactRecordItm)
                End If
            Next
            ' Category links are synced only when a list is passed; Nothing leaves the stored
            ' links as they are. Example: linked {1,2} and selected {2,3} delete link 1, keep 2
            ' and add 3.
            If AddressBookCategoryRecords IsNot Nothing Then
                Dim AllocatedAddressBookCategoryRecords = DB.DB.SelectAll(Of AddressBookVsCategoryRecord)("Company_ID", AddressBookRecord.ID)

                Dim DBModels As New List(Of AddressBookCategoryRecord)
                Dim CompanyID As Integer = AddressBookRecord.ID
                For Each AllocatedAddressBookCategoryRecord In AllocatedAddressBookCategoryRecords
                    Dim DBModelRecord = DB.DB.SelectByKey(Of AddressBookCategoryRecord)(AllocatedAddressBookCategoryRecord.Category_ID)
                    DBModels.Add(DBModelRecord)
                Next
                For Each DBModelRecord In DBModels
                    Dim ExistsInSelection As Boolean = False
                    For Each SelectedCategory In AddressBookCategoryRecords
                        If DBModelRecord.ID = SelectedCategory.ID Then
                            ExistsInSelection = True
                            Exit For
                        End If
                    Next
                    Dim DBAddressBookCategoryRecord = AllocatedAddressBookCategoryRecords.Find(Function(p) p.Category_ID = DBModelRecord.ID And p.Company_ID = CompanyID)
                    If Not ExistsInSelection Then
                        DB.DB.Delete(DBAddressBookCategoryRecord)
                    End If
                Next
                For Each AddressBookCategoryRecord In AddressBookCategoryRecords
                    If AllocatedAddressBookCategoryRecords.Exists(Function(p) p.Category_ID = AddressBookCategoryRecord.ID) Then Continue For
                    Dim AddressBookVsCategoryRecord = New AddressBookVsCategoryRecord With {.Category_ID = AddressBookCategoryRecord.ID, .Company_ID = AddressBookRecord.ID}
                    DB.DB.Add(AddressBookVsCategoryRecord)
                Next
            End If
        Else
            ' Insert path. Contacts and category links read AddressBookRecord.ID after Add, so
            ' they carry whatever ID Add left on the record. No name check is applied to the
            ' contacts here.
            DB.DB.Add(AddressBookRecord)
            OperationStatus = 0
            For Each DepartmentContactRecordItm In DepartmentContactRecords
                DepartmentContactRecordItm.Company_ID = AddressBookRecord.ID
                DB.DB.Add(DepartmentContactRecordItm)
            Next
            If AddressBookCategoryRecords IsNot Nothing Then
                For Each AddressBookCategoryRecord In AddressBookCategoryRecords
                    Dim AddressBookVsCategoryRecord = New AddressBookVsCategoryRecord With {.Category_ID = AddressBookCategoryRecord.ID, .Company_ID = AddressBookRecord.ID}
                    DB.DB.Add(AddressBookVsCategoryRecord)
                Next
            End If
        End If

        ' Both caches are rebuilt on this connection at the end of every save that gets this far,
        ' so they see this save's own writes. Contacts are reloaded only when a default exists.
        Dim SearchOptions As New Framework.SearchOptions("Default_Shpr", True)
        _DefaultShipper = SearchAddressBookRecords(SearchOptions, Nothing, Nothing, DB).SingleOrDefault
        If _DefaultShipper IsNot Nothing Then _DefaultShipperContacts = DB.DB.SelectAll(Of ClicktoShip.Lib.DataEntities.DepartmentContactRecord)("Company_ID", _DefaultShipper.ID)

        Dim SearchOptions1 As New Framework.SearchOptions("Default_Cons", True)
        _DefaultConsignee = SearchAddressBookRecords(SearchOptions1, Nothing, Nothing, DB).SingleOrDefault
        If _DefaultConsignee IsNot Nothing Then _DefaultConsigneeContacts = DB.DB.SelectAll(Of ClicktoShip.Lib.DataEntities.DepartmentContactRecord)("Company_ID", _DefaultConsignee.ID)
        Return Response
    End Function

#Region "AddressBookCategoryRecord"

    ''' <summary>
    ''' Allows the recevial of all the address book categories
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function GetAllAddressBookCategoryRecords() As List(Of AddressBookCategoryRecord)
        Using DB As New ClicktoShip.DBs.DBAddressbook(False)
            ' Returns every category, linked or not.
            Return DB.DB.SelectAll(Of AddressBookCategoryRecord)()
        End Using
    End Function

    ''' <summary>
    ''' Performs a save action on the given address book category record.
    ''' </summary>
    ''' <param name="AddressBookCategoryRecord"></param>
    Public Shared Sub SaveAddressBookCategoryRecord(ByVal AddressBookCategoryRecord As AddressBookCategoryRecord)
        Using DB As New ClicktoShip.DBs.DBAddressbook(False)
            ' ID 0 means a new category; any other ID updates the stored one.
            If AddressBookCategoryRecord.ID <> 0 Then
                DB.DB.Update(AddressBookCategoryRecord)
            Else
                DB.DB.Add(AddressBookCategoryRecord)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Allows the deletion of the given Address book category record
    ''' </summary>
    ''' <param name="DeletedRecord"></param>
    Public Shared Sub DeleteAddressBookCategoryRecord(ByVal DeletedRecord As AddressBookCategoryRecord)
        Using DB As New ClicktoShip.DBs.DBAddressbook(True)
            ' Links to the category go first, then the category itself, and both are finished by
            ' CompleteTransaction, so no link is left pointing at the deleted category.
            DB.DB.DeleteAll(Of AddressBookVsCategoryRecord)(New Framework.SearchOptions("Category_ID", DeletedRecord.ID))
            DB.DB.Delete(DeletedRecord)
            DB.DB.CompleteTransaction()
        End Using
    End Sub
#End Region

#End Region

#Region "New functions"

    Public Shared Function NewAddressBookRecord(ByRef DepartmentsContacts As Object, ByRef AddressBookCategories As Object) As AddressBookRecord
        ' Returns an empty company and replaces DepartmentsContacts with a list holding one
        ' contact marked default, the contact DeleteAddressBookRecords only lets go last.
        ' AddressBookCategories is left untouched.
        Dim NewCompany As New AddressBookRecord
        DepartmentsContacts = New List(Of DepartmentContactRecord)
        DepartmentsContacts.Add(New DepartmentContactRecord With {.Dept_Default = True})
        Return NewCompany
    End Function

#End Region

#Region "Other functions"


    Public Shared Function GetByCompanyIDDepartmentContactRecords(ByVal CompanyID As Integer) As List(Of DepartmentContactRecord)
        Using DB As New ClicktoShip.DBs.DBAddressbook(False)
            ' Reads on a connection of its own; the save path uses it to fill the contacts cache.
            Return DB.DB.SelectAll(Of DepartmentContactRecord)("Company_ID", CompanyID)
        End Using
    End Function

    Friend Shared Function GetByAddressBookIDCategoryRecords(ByVal AddressBookID As Integer, ByVal DB As ClicktoShip.DBs.DBAddressbook) As List(Of AddressBookCategoryRecord)
        ' Categories are resolved one key lookup per link, in the order SelectAll returns the
        ' links.
        Dim DBVscat = DB.DB.SelectAll(Of AddressBookVsCategoryRecord)("Company_ID", AddressBookID)
        Dim Category As New List(Of AddressBookCategoryRecord)
        For Each dbvc In DBVscat
            Dim cto As New AddressBookCategoryRecord
            cto = DB.DB.SelectByKey(Of AddressBookCategoryRecord)(dbvc.Category_ID)
            Category.Add(cto)
        Next
        Return Category
    End Function

    Public Shared Function GetByAddressBookIDCategoryRecords(ByVal AddressBookID As Integer) As List(Of AddressBookCategoryRecord)
        ' Opens a read connection and delegates to the overload above.
        Using DB As New ClicktoShip.DBs.DBAddressbook(False)
            Return GetByAddressBookIDCategoryRecords(AddressBookID, DB)
        End Using
    End Function

    Public Shared Function SearchAddressBookFlatRecords(ByVal SearchOptions As Framework.SearchOptions) As List(Of AddressBookFlatRecord)
        Using DB As New ClicktoShip.DBs.DBAddressbook(False)
            ' Searches the flat rows directly, with no per-contact assembly like
            ' GetByReferenceAddressBookRecord does.
            Return DB.DB.SelectAll(Of AddressBookFlatRecord)(SearchOptions)
        End Using
    End Function

    Public Shared Function GetAllAddressBookSelectorRecords(Optional ByVal ShowAllowedShipperOnly As Boolean = False) As List(Of AddressBookFlatRecord)
        Using DB As New ClicktoShip.DBs.DBAddressbook(False)
            ' With the flag set, only flat rows whose Country equals the settings country come
            ' back; otherwise every row does.
            If ShowAllowedShipperOnly Then
                Return DB.DB.SelectAll(Of AddressBookFlatRecord)("Country", SettingsService.GetSettings().Country_Code)
            Else
                Return DB.DB.SelectAll(Of AddressBookFlatRecord)()
            End If
        End Using
    End Function

    ''' <summary>
    ''' Backs the address book up online: its database file goes to the service GZip-compressed.
    ''' </summary>
    Public Shared Sub SendAddressBook()
        Dim FilePath As String = IO.Path.Combine(ClicktoShip.DBs.Services.DBSettingsService.GetDBConnectionInformation.Location, AddressBookDB.FileName)
        Using Client As New Proxy.Client
            ' The whole file is read into memory at once and sent with the client info; Decompress
            ' turns these bytes back in GetAddressBook.
            Client.SendAddressBook(SettingsService.GetClientInfo, Compress(IO.File.ReadAllBytes(FilePath)))
        End Using
    End Sub

    ''' <summary>
    ''' Restores the address book backup with this reference over the local database file. A
    ''' failed call leaves the file as it is.
    ''' </summary>
    Public Shared Sub GetAddressBook(ByVal RestoreGuid As Guid)
        Dim ZippedAddressBookDatabase As Byte() = Nothing
        Using Client As New Proxy.Client
            ' ZippedAddressBookDatabase is filled through ByRef. A false Result throws with the
            ' service's Description, so the write below runs only after a successful call.
            Dim CallResponse = Client.GetAddressBook(SettingsService.GetClientInfo, RestoreGuid, ZippedAddressBookDatabase)
            If Not CallResponse.Result Then Throw New Exception(CallResponse.Description)
        End Using
        ' Pooled connections would keep the old file open, and the cached defaults belong to it.
        VistaDB.Provider.VistaDBConnection.ClearAllPools()
        ' The file is overwritten whole with the decompressed bytes.
        IO.File.WriteAllBytes(IO.Path.Combine(ClicktoShip.DBs.Services.DBSettingsService.GetDBConnectionInformation.Location, AddressBookDB.FileName), Decompress(ZippedAddressBookDatabase))
        ' Clearing both pairs makes the next GetDefaultShipper and GetDefaultReceiver search the
        ' restored data.
        _DefaultShipper = Nothing
        _DefaultShipperContacts = Nothing
        _DefaultConsignee = Nothing
        _DefaultConsigneeContacts = Nothing
    End Sub

    Private Shared Function Compress(Data As Byte()) As Byte()
        Using Output As New IO.MemoryStream
            ' The GZipStream must be disposed before ToArray so its last block and footer reach
            ' Output; that is why ToArray sits outside the inner Using.
            Using Zip As New IO.Compression.GZipStream(Output, IO.Compression.CompressionMode.Compress)
                Zip.Write(Data, 0, Data.Length)
            End Using
            Return Output.ToArray
        End Using
    End Function

    Private Shared Function Decompress(Data As Byte()) As Byte()
        Using Output As New IO.MemoryStream
            ' CopyTo reads until the end of the GZip data; the input array is wrapped in its own
            ' MemoryStream.
            Using Zip As New IO.Compression.GZipStream(New IO.MemoryStream(Data), IO.Compression.CompressionMode.Decompress)
                Zip.CopyTo(Output)
            End Using
            Return Output.ToArray
        End Using
    End Function

#End Region

#End Region
End Class
End Namespace
