' Builds, validates, numbers, manifests, rates and tracks waybills, and turns them into report
' data. SaveWaybillRecord, through the overload that takes an open DBMain, is where manifesting,
' tracking and ship-to-address store records. It runs full validation only while a record's status
' is New, and it promotes the record to ValidButPending when no errors are found. Manifesting
' accepts only ValidButPending records; it stamps them with one new manifest and then either sends
' them with their commercial invoice PDFs to the server in chunks or serializes them into an XML
' string. New numbers come from GetWaybillNumber, which advances a stored range counter and
' appends the counter's remainder mod 7, and several methods drop that last character to get back
' the range value.
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports Elsazo.ClientApps.ClickToShip.Helpers
Imports Elsazo.ClientApps.ClickToShip.Helpers.Models
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Entities
Imports Elsazo.ClientApps.ClickToShip.Lib.Enums
Imports Elsazo.ClientApps.ClicktoShip.DBs
Imports Elsazo.ClientApps.Lib.Framework
Imports DevExpress.XtraPrinting.Drawing
Imports DevExpress.XtraReports.UI
Imports System.Xml

Namespace Services
    ''' <summary>
    ''' Holds only Shared members and no fields, so every call works from its arguments, the
    ''' settings service and the database. Methods that must share one connection or transaction
    ''' take a DBMain argument instead of opening their own.
    ''' </summary>
    Public Class WaybillService

        ''' <summary>
        ''' Builds an unsaved waybill from one imported row. It starts from NewWaybillRecord(True)
        ''' and copies each template detail onto the property named by FieldName. Plugin mappers can
        ''' then adjust the result, and finally country, weights, pieces, product group, COD service
        ''' and paying account are normalized. The method itself stores nothing; the caller decides
        ''' whether to save.
        ''' </summary>
        Public Shared Function BuildWaybill(_r As DataRow, _Template As FullTemplateRecord) As WaybillRecord
            Dim _WaybillRecord As WaybillRecord

            ' Batch True makes the starting shipper the default address book shipper even when
            ' KeepLastShipper is on, so every row of one import starts from the same shipper data.
            _WaybillRecord = NewWaybillRecord(True)

            ' The type is fetched once and each detail looks its property up by name. A FieldName
            ' that is not a public property of WaybillRecord makes GetProperty return Nothing, and
            ' the PropertyType access below then throws and stops the whole build.
            Dim WaybillType = _WaybillRecord.GetType()

            For Each _TemplateDetailRecord In _Template.Details

                Dim _val As Object

                ' The literal "(none)" marks a detail with no source column. Its value is then the
                ' user-supplied constant, or nothing at all when that is also missing, in which
                ' case the property keeps the default set by NewWaybillRecord.
                If _TemplateDetailRecord.SourceFieldName = "(none)" Then
                    If _TemplateDetailRecord.UserSuppliedValue IsNot Nothing Then
                        _val = _TemplateDetailRecord.UserSuppliedValue
                    Else
                        _val = Nothing
                    End If
                Else
                    ' The column is read by name, so a SourceFieldName that the row's table does
                    ' not contain makes DataRow.Item throw.
                    _val = _r.Item(_TemplateDetailRecord.SourceFieldName)
                End If

                ' Nothing and DBNull are both skipped, so empty cells never overwrite the defaults
                ' laid down by NewWaybillRecord.
                If Not _val Is Nothing AndAlso
                    Not IsDBNull(_val) Then

                    ' The conversion follows the target property's declared type, so the same cell
                    ' text is handled differently for Single, String, Integer and Boolean
                    ' properties.
                    Select Case WaybillType.GetProperty(_TemplateDetailRecord.FieldName).PropertyType
                        Case GetType(System.Single)
                            ' A blank or whitespace-only value is replaced by "0" before
                            ' conversion, so an empty weight cell gives 0 instead of failing; the
                            ' zero checks further down then swap in the defaults.
                            WaybillType.GetProperty(_TemplateDetailRecord.FieldName).SetValue(_WaybillRecord, CType(IIf(Trim(_val) = "", "0", _val), Single))
                        Case GetType(System.String)
                            Dim strValue As String
                            strValue = _val
                            ' Trimming happens before the emptiness test, so a cell holding only
                            ' spaces leaves the property at its default instead of writing an
                            ' empty string.
                            strValue = strValue.Trim()
                            If Not String.IsNullOrEmpty(strValue) Then
                                WaybillType.GetProperty(_TemplateDetailRecord.FieldName).SetValue(_WaybillRecord, strValue)
                            End If
                        Case GetType(System.Int32)
                            ' Same blank-to-zero rule as for Single. For example, an empty
                            ' No_of_Pieces cell gives 0 here, and that 0 is raised to 1 further
                            ' down.
                            WaybillType.GetProperty(_TemplateDetailRecord.FieldName).SetValue(_WaybillRecord, CType(IIf(Trim(_val) = "", "0", _val), Integer))
                        Case GetType(System.Boolean)
                            Dim blnValue As Boolean = False
                            Dim TempValue As Boolean = False
                            ' Boolean.TryParse accepts only true or false text, in any letter
                            ' case, so values such as 1, Y or Yes all end up False instead of
                            ' raising an error.
                            If Boolean.TryParse(_val, TempValue) Then
                                blnValue = TempValue
                            End If

                            WaybillType.GetProperty(_TemplateDetailRecord.FieldName).SetValue(_WaybillRecord, blnValue)
                        Case Else
                            ' Any other property type gets the raw cell value, so the column's
                            ' type must already be assignable to the property or SetValue throws.
                            WaybillType.GetProperty(_TemplateDetailRecord.FieldName).SetValue(_WaybillRecord, _val)
                    End Select

                End If

            Next

            ' Mapper plugins run only after every plain field is set, so they can read and
            ' overwrite anything the loop above produced.
            Dim _specialDataMappingDetails As List(Of TemplateDetailRecord) = _Template.Details.FindAll(Function(o) o.HasSpecialDataMappingLogic)
            If _specialDataMappingDetails IsNot Nothing AndAlso _specialDataMappingDetails.Count > 0 Then
                Dim ImportPluginsAssemblyName As String = "ClickToShipImportPlugins"
                For Each detail In _specialDataMappingDetails
                    ' A detail runs its mapper only when it has a source column or a non-empty
                    ' user value; a detail with neither is skipped even if it is flagged for
                    ' special mapping.
                    If detail.SourceFieldName <> "(none)" OrElse Not String.IsNullOrEmpty(detail.UserSuppliedValue) Then
                        Dim SourceFieldMapper As IImportFieldMapper
                        ' The plugin assembly is loaded by name for each detail, and the mapper
                        ' type is found by simple class name. No matching type makes First throw,
                        ' and Activator.CreateInstance needs a parameterless constructor.
                        SourceFieldMapper = Activator.CreateInstance(Assembly.Load(ImportPluginsAssemblyName).GetTypes.First(Function(ObjectType As Type) ObjectType.Name = detail.DataMapperClassName))


                        ' The mapper receives the display name, the source column and the user
                        ' value together with the whole row and the record, so it can read other
                        ' columns and write any waybill property.
                        Dim ImportFieldMapperInput = New ImportFieldMapperInput(detail.DisplayName, detail.SourceFieldName, detail.UserSuppliedValue)
                        SourceFieldMapper.Map(ImportFieldMapperInput, _r, _WaybillRecord)
                    End If
                Next
            End If

            ' When Rcpt_Country is Nothing no lookup happens and the fresh CountryRecord's ID is
            ' copied. When ResolveCountry finds nothing the field becomes empty. Otherwise the
            ' resolved ID replaces whatever the import supplied.
            Dim Country As New CountryRecord
            If _WaybillRecord.Rcpt_Country IsNot Nothing Then Country = AddressService.ResolveCountry(_WaybillRecord.Rcpt_Country)
            If Country IsNot Nothing Then
                _WaybillRecord.Rcpt_Country = Country.ID
            Else
                _WaybillRecord.Rcpt_Country = ""
            End If
            ' ProperCase capitalizes the first letter of each word, so an imported city of NEW
            ' YORK is stored as New York.
            _WaybillRecord.Rcpt_City = StrConv(_WaybillRecord.Rcpt_City, VbStrConv.ProperCase)

            ' Chargeable weight is defaulted first because shipment weight copies it next. With
            ' both cells blank and a default weight of 0.5, both end up as 0.5.
            If _WaybillRecord.Chargeable_Weight = 0 Then
                _WaybillRecord.Chargeable_Weight = SettingsService.GetSettings.Default_Wgt
            End If

            ' In Visual Basic a string compared with "" is also equal when it is Nothing, so both
            ' a blank unit and a missing one take the default.
            If _WaybillRecord.Weight_Unit = "" Then
                _WaybillRecord.Weight_Unit = SettingsService.GetSettings.Default_Unit
            End If

            ' A zero shipment weight takes the chargeable weight, which is non-zero by now unless
            ' the default weight itself is 0.
            If _WaybillRecord.Shpt_Weight = 0 Then
                _WaybillRecord.Shpt_Weight = _WaybillRecord.Chargeable_Weight
            End If

            ' Zero pieces become 1, so the per-piece label and item reports produce at least one
            ' row for this waybill.
            If _WaybillRecord.No_of_Pieces = 0 Then
                _WaybillRecord.No_of_Pieces = 1
            End If

            ' Equal countries, ignoring case, make the shipment domestic. Any Product_Group or
            ' Product that the template or a mapper set is replaced here by the group and the
            ' default product for that group.
            If _WaybillRecord.Rcpt_Country.Equals(_WaybillRecord.Shpr_Country, StringComparison.InvariantCultureIgnoreCase) Then
                _WaybillRecord.Product_Group = "DOM"
                _WaybillRecord.Product = SettingsService.GetSettings.Def_Dom_Product
                ' CODS is added only when there is a COD amount and the lookup lists return a CODS
                ' service for DOM. SaveWaybillRecord later adds CODS again by its own rule
                ' whenever a COD currency and a positive COD value are present.
                If _WaybillRecord.COD_Value > 0 AndAlso
                    LookupListsService.GetByServiceCodeServiceRecord("CODS", "DOM") IsNot Nothing Then
                    If _WaybillRecord.Services IsNot Nothing Then
                        _WaybillRecord.Services &= ",CODS"
                    Else
                        _WaybillRecord.Services = "CODS"
                    End If
                End If
            Else
                ' Any other pair of countries is treated as export, with the export default
                ' product and the same COD rule checked against the EXP service list.
                _WaybillRecord.Product_Group = "EXP"
                _WaybillRecord.Product = SettingsService.GetSettings.Def_Exp_Product
                If _WaybillRecord.COD_Value > 0 AndAlso
                    LookupListsService.GetByServiceCodeServiceRecord("CODS", "EXP") IsNot Nothing Then
                    If _WaybillRecord.Services IsNot Nothing Then
                        _WaybillRecord.Services &= ",CODS"
                    Else
                        _WaybillRecord.Services = "CODS"
                    End If
                End If
            End If

            ' The batch name is always cleared, so no value mapped from the file survives into the
            ' returned record.
            _WaybillRecord.ImportBatchName = String.Empty

            ' IOSS is taken from the shipper's account only when an account number is present. An
            ' unknown account, or one without IOSS, gives an empty string; with no account number
            ' the mapped value stays.
            If Not String.IsNullOrWhiteSpace(_WaybillRecord.Shpr_Acct_No) Then
                Dim account = AccountService.GetByNumberAccountRecord(_WaybillRecord.Shpr_Acct_No)
                _WaybillRecord.Shipper_IOSS = If(account Is Nothing OrElse String.IsNullOrWhiteSpace(account.IOSS), String.Empty, account.IOSS)
            End If

            ' The branch is chosen by the settings' default pay method, not by the record's
            ' Payment_method. After the account number moves and Shpr_Acct_No is cleared,
            ' SaveWaybillRecord still finds it, because for new records it takes the first
            ' non-empty of the shipper, receiver and third-party numbers.
            Select Case SettingsService.GetSettings.Default_Pay_Method
                Case "3" ' ThirdParty
                    ' If ThirdParty selected and a third party account is not supplied then fallback to use the shipper account as thirdparty account
                    If Not String.IsNullOrEmpty(_WaybillRecord.Shpr_Acct_No) AndAlso
                        String.IsNullOrEmpty(_WaybillRecord.ThirdParty_Acc_No) Then
                        _WaybillRecord.ThirdParty_Acc_No = _WaybillRecord.Shpr_Acct_No
                        _WaybillRecord.Shpr_Acct_No = String.Empty
                    End If
                Case "C" ' Collect
                    ' If Collect selected and a consignee account is not supplied
                    ' then fallback to use the shipper account as consignee account
                    If Not String.IsNullOrEmpty(_WaybillRecord.Shpr_Acct_No) AndAlso
                       String.IsNullOrEmpty(_WaybillRecord.Rcpt_Acct_No) Then
                        _WaybillRecord.Rcpt_Acct_No = _WaybillRecord.Shpr_Acct_No
                        _WaybillRecord.Shpr_Acct_No = String.Empty
                    End If
            End Select

            Return _WaybillRecord
        End Function

        ''' <summary>
        ''' Returns three counts under the keys PendingCount, ManifestedToday and
        ''' ManifestedYesterday. Each count comes from a separate SearchWaybillRecords call that
        ''' opens its own connection.
        ''' </summary>
        Public Shared Function GetWaybillsStatistics() As Dictionary(Of String, Integer)
            Using _DBMain As New DBMain(False)
                Dim _Result As New Dictionary(Of String, Integer)

                Dim InputDateTimeFrom As DateTime
                Dim InputDateTimeTo As DateTime
                ' Day windows are half-open: today runs from local midnight up to, but not
                ' including, the next midnight. A waybill shipped at 23:59 counts as today, and
                ' one shipped at 00:00 the next day does not.
                InputDateTimeFrom = New DateTime(Now.Year, Now.Month, Now.Day)
                InputDateTimeTo = New DateTime(Now.AddDays(1).Year, Now.AddDays(1).Month, Now.AddDays(1).Day)

                Dim dateYesterdayFrom As DateTime
                Dim dateYesterdayTo As DateTime
                ' Yesterday's window ends exactly where today's begins, so a shipment falls into
                ' at most one of the two counts.
                dateYesterdayFrom = New DateTime(Now.AddDays(-1).Year, Now.AddDays(-1).Month, Now.AddDays(-1).Day)
                dateYesterdayTo = New DateTime(Now.Year, Now.Month, Now.Day)

                Dim _SearchOptions As New SearchOptions
                Dim _Waybills As List(Of WaybillRecord) = Nothing

                ' The pending count is every ValidButPending waybill, whatever its date.
                _SearchOptions.FilterOptions.Add(New FilterByOptions("Shpt_Status", FilterByOptions.FilterOperatorOptions.EqualsTo, WaybillStatus.ValidButPending))
                _Waybills = SearchWaybillRecords(_SearchOptions)
                _Result.Add("PendingCount", _Waybills.Count)

                ' Manifested today means status Manifested with a ship date at or after today's
                ' midnight and before the next one.
                _Waybills = SearchWaybillRecords(New SearchOptions With {
                    .FilterOptions = {
                        New FilterByOptions("Shpt_Status", FilterByOptions.FilterOperatorOptions.EqualsTo, WaybillStatus.Manifested),
                        New FilterByOptions("Ship_Date", FilterByOptions.FilterOperatorOptions.GreaterThanOrEquals, InputDateTimeFrom),
                        New FilterByOptions("Ship_Date", FilterByOptions.FilterOperatorOptions.LessThan, InputDateTimeTo)
                }})
                _Result.Add("ManifestedToday", _Waybills.Count)

                _Waybills = SearchWaybillRecords(New SearchOptions With {
                    .FilterOptions = {
                        New FilterByOptions("Shpt_Status", FilterByOptions.FilterOperatorOptions.EqualsTo, WaybillStatus.Manifested),
                        New FilterByOptions("Ship_Date", FilterByOptions.FilterOperatorOptions.GreaterThanOrEquals, dateYesterdayFrom),
                        New FilterByOptions("Ship_Date", FilterByOptions.FilterOperatorOptions.LessThan, dateYesterdayTo)
                }})
                _Result.Add("ManifestedYesterday", _Waybills.Count)

                Return _Result
            End Using
        End Function

        ''' <summary>
        ''' Returns whatever the data layer selects for the given filters and ordering. The
        ''' connection is opened without a transaction and is closed on return.
        ''' </summary>
        Public Shared Function SearchWaybillRecords(SearchOptions As SearchOptions) As List(Of WaybillRecord)

            Using _DBMain As New DBMain(False)
                Return _DBMain.DB.SelectAll(Of WaybillRecord)(SearchOptions)
            End Using

        End Function

        ''' <summary>
        ''' Manifests the given waybills in one transaction. Each one is reloaded by ID, checked,
        ''' short-code validated where the receiver's country asks for it, stamped with a new
        ''' manifest and saved, and its commercial invoice is rendered to PDF. The batch is then
        ''' sent to the server in chunks, and the caller's list is replaced with the records that
        ''' were actually manifested.
        ''' </summary>
        Public Shared Sub ManifestWaybills(ByRef Waybills As List(Of WaybillRecord))
            Dim LimitCommInvoicesPrintOutputSize As Integer = 100 ' The total PDF length of the CommInvoices sent to the server is limited to 1MB so we have to limit the qty of CommInvoice PDFs in 1 request

            Dim ReturnedWaybillRecords As New List(Of WaybillRecord)

            ' DBMain(True) opens a transaction. CompleteTransaction is reached only after every
            ' chunk has been sent, so an exception anywhere before that point leaves the
            ' transaction uncompleted.
            Using DB = New DBMain(True)

                ' create the Manifest Record
                Dim ManifestRecord As ManifestRecord
                ' The manifest row is saved first because each waybill below copies its ID, time
                ' stamp and name.
                ManifestRecord = New ManifestRecord
                ManifestRecord.TS = Date.Now
                ManifestRecord.Name = String.Format("Manifest created on: {0}", Date.Now.ToShortDateString)
                ManifestRecord.IsManifestToFile = False
                SaveManifestRecord(ManifestRecord, DB)

                ' store the CommInvoice in a list srcature to be used in the different loops
                Dim CommInvoicesOutputDictionary As New Dictionary(Of String, Byte())
                ' Both dictionaries are keyed by waybill number and filled once per waybill, so
                ' each server chunk can pick out its own entries later.
                Dim CommInvoicesItemsDictionary As New Dictionary(Of String, List(Of WaybillItemRecord))
                ' The setting is read once and applies to the whole batch.
                Dim ConsiderCommInvoiceItems As Boolean = SettingsService.GetSettings.ConsiderCommercialItemsAsWaybillItems

                ' Only the IDs of the passed records are used. Each waybill is reloaded, so the
                ' checks see the stored state rather than fields the caller may have changed.
                For Each Waybill In Waybills
                    Dim _WaybillRecord As WaybillRecord

                    _WaybillRecord = DB.DB.SelectByKey(Of WaybillRecord)(Waybill.ID)
                    ' A single already-manifested or not-yet-valid waybill throws and aborts the
                    ' whole batch, including the waybills already processed before it.
                    If _WaybillRecord.Manifest_ID <> 0 Then
                        Throw New ValidationException("One or more shipments already manifested.")
                    End If
                    If _WaybillRecord.Shpt_Status <> WaybillStatus.ValidButPending Then
                        Throw New ValidationException("One or more shipments have invalid status.")
                    End If
                    ' Short-code handling applies only when the receiver's country is found and
                    ' has short codes enabled; otherwise the waybill goes straight to manifesting.
                    Dim _CountryRecord = LookupListsService.GetByCountryCodeCountryRecord(_WaybillRecord.Rcpt_Country)

                    If _CountryRecord IsNot Nothing AndAlso
                       _CountryRecord.ShortCodeEnabled Then

                        ' For enforced short codes, a waybill without a valid code is reset to New
                        ' with a reason appended and skipped with Continue For. It is then missing
                        ' from the returned list and from the server request.
                        If _CountryRecord.ShortCodeEnforced Then
                            If Not String.IsNullOrEmpty(_WaybillRecord.ShortCode) AndAlso Not String.IsNullOrEmpty(_WaybillRecord.ShortCode.Trim()) Then
                                Try
                                    Dim _GetAddressResponse As ShortCodeApiService.GetAddressResponse = Nothing

                                    ' The address is applied only when validation returns True, a
                                    ' response came back and it reports success; any other outcome
                                    ' counts as an invalid code.
                                    If ShortCodeApiService.ValidateShortCodeAndGetAddress(_WaybillRecord, _GetAddressResponse) AndAlso
                                    _GetAddressResponse IsNot Nothing AndAlso
                                    _GetAddressResponse.Success Then
                                        ShortCodeApiService.AppendAddressToWaybill(_WaybillRecord, _GetAddressResponse)
                                        SaveWaybillRecord(DB, _WaybillRecord)
                                    Else
                                        _WaybillRecord.ShortCode = String.Empty
                                        _WaybillRecord.Shpt_Status = WaybillStatus.New
                                        ' Reasons are joined with a "!!" separator. An existing
                                        ' error X becomes X!!ShortCodeInvalid, and an empty one
                                        ' becomes !!ShortCodeInvalid.
                                        _WaybillRecord.Validation_Error = If(Not String.IsNullOrEmpty(_WaybillRecord.Validation_Error),
                                                                                                  _WaybillRecord.Validation_Error & "!!" & "ShortCodeInvalid",
                                                                                                  "!!" & "ShortCodeInvalid")
                                        ' Because the status is now New, SaveWaybillRecord runs
                                        ' full validation on this record again, and
                                        ' AllowErrorState keeps a failing record from being
                                        ' rejected.
                                        SaveWaybillRecord(DB, _WaybillRecord, AllowErrorState:=True)
                                        Continue For
                                    End If
                                Catch ex As Exception
                                    _WaybillRecord.ShortCode = String.Empty
                                    _WaybillRecord.Shpt_Status = WaybillStatus.New
                                    _WaybillRecord.Validation_Error = If(Not String.IsNullOrEmpty(_WaybillRecord.Validation_Error),
                                                                                                  _WaybillRecord.Validation_Error & "!!" & "ShortCodeValidationFailed",
                                                                                                  "!!" & "ShortCodeValidationFailed")

                                    SaveWaybillRecord(DB, _WaybillRecord, AllowErrorState:=True)
                                    Continue For
                                End Try
                            Else
                                ' For an enforced country, a blank or whitespace-only short code
                                ' is skipped with the ShortCodeRequired reason, and the service is
                                ' never called.
                                _WaybillRecord.Shpt_Status = WaybillStatus.New
                                _WaybillRecord.Validation_Error = If(Not String.IsNullOrEmpty(_WaybillRecord.Validation_Error),
                                                                                                  _WaybillRecord.Validation_Error & "!!" & "ShortCodeRequired",
                                                                                                  "!!" & "ShortCodeRequired")
                                SaveWaybillRecord(DB, _WaybillRecord, AllowErrorState:=True)
                                Continue For
                            End If
                        Else
                            ' For optional short codes, a bad code or a service failure only
                            ' clears the code, and the waybill is still manifested. A blank code
                            ' is left alone.
                            If Not String.IsNullOrEmpty(_WaybillRecord.ShortCode) AndAlso Not String.IsNullOrEmpty(_WaybillRecord.ShortCode.Trim()) Then
                                Try
                                    Dim _GetAddressResponse As ShortCodeApiService.GetAddressResponse = Nothing

                                    If ShortCodeApiService.ValidateShortCodeAndGetAddress(_WaybillRecord, _GetAddressResponse) AndAlso
                                    _GetAddressResponse IsNot Nothing AndAlso
                                    _GetAddressResponse.Success Then
                                        ShortCodeApiService.AppendAddressToWaybill(_WaybillRecord, _GetAddressResponse)
                                        SaveWaybillRecord(DB, _WaybillRecord)
                                    Else
                                        _WaybillRecord.ShortCode = String.Empty
                                        SaveWaybillRecord(DB, _WaybillRecord)
                                    End If
                                Catch ex As Exception
                                    _WaybillRecord.ShortCode = String.Empty
                                    SaveWaybillRecord(DB, _WaybillRecord)
                                End Try
                            End If
                        End If
                    End If

                    ' From here the status is Manifested, so SaveWaybillRecord skips its
                    ' validation block and, because the ID is non-zero, updates the existing row.
                    _WaybillRecord.Shpt_Status = WaybillStatus.Manifested
                    ' Ship date and manifest fields all come from the one manifest record, so
                    ' every waybill in a batch shares the same ship time.
                    _WaybillRecord.Ship_Date = ManifestRecord.TS
                    _WaybillRecord.Manifest_ID = ManifestRecord.ID
                    _WaybillRecord.ManifestName = ManifestRecord.Name
                    SaveWaybillRecord(DB, _WaybillRecord)

                    ' Only waybills that reach this point are returned and sent to the server;
                    ' skipped ones are left out.
                    ReturnedWaybillRecords.Add(_WaybillRecord)

                    ' get the comm invoice record
                    Dim CommInvoiceRecord As CommInvoiceRecord = Nothing
                    Dim CommInvoiceItemRecords As List(Of CommInvoiceItemRecord) = Nothing
                    ' CommInvoiceItemRecords is passed in as Nothing and read afterwards, so the
                    ' lookup must fill it whenever it returns an invoice. With no invoice, the
                    ' waybill is sent without a PDF or items.
                    CommInvoiceRecord = CommercialInvoiceService.GetByWaybillIDCommInvoiceRecord(_WaybillRecord.ID, CommInvoiceItemRecords)

                    ' create the comm invoice report
                    If CommInvoiceRecord IsNot Nothing Then
                        ' get the comm invoice for pdf output
                        Dim CommInvoiceReportEX As DevExpress.XtraReports.UI.XtraReport = GetCommInvoiceReport(CommInvoiceRecord, CommInvoiceItemRecords, _WaybillRecord)
                        If CommInvoiceReportEX IsNot Nothing Then
                            ' The report is exported to a temporary file, read back as bytes, and
                            ' the file is then deleted.
                            Dim PDFCommInvoiceTempFile As String = Path.GetTempFileName
                            CommInvoiceReportEX.ExportToPdf(PDFCommInvoiceTempFile)
                            Dim PDFCommInvoiceBytes As Byte() = File.ReadAllBytes(PDFCommInvoiceTempFile)
                            If PDFCommInvoiceBytes IsNot Nothing Then
                                ' PDFs are keyed by waybill number, so two waybills with the same
                                ' number in one batch make Dictionary.Add throw.
                                CommInvoicesOutputDictionary.Add(_WaybillRecord.Waybill_No, PDFCommInvoiceBytes)
                            End If
                            File.Delete(PDFCommInvoiceTempFile)
                        End If

                        ' With the setting on, the invoice lines are also sent as waybill items,
                        ' copying the same seven fields from each line.
                        If ConsiderCommInvoiceItems Then
                            CommInvoicesItemsDictionary.Add(_WaybillRecord.Waybill_No,
                                                                                   CommInvoiceItemRecords.ConvertAll(Function(o) New WaybillItemRecord With {
                                                                                                                                            .Description = o.Description,
                                                                                                                                            .HsCode = o.HsCode,
                                                                                                                                            .ManufacturingCountry = o.ManufacturingCountry,
                                                                                                                                            .Quantity = o.Quantity,
                                                                                                                                            .Reference = o.Reference,
                                                                                                                                            .UnitPrice = o.UnitPrice,
                                                                                                                                            .UnitType = o.UnitType
                                                                                                                                            }))
                        End If
                    End If
                Next

                Dim QtyPerChunk As Integer = LimitCommInvoicesPrintOutputSize
                ' Records are split into groups of QtyPerChunk. 250 records give Ceiling(2.5) = 3
                ' calls of 100, 100 and 50 records, and an empty result gives no call at all.
                Dim ChunksCount As Integer = Math.Ceiling(ReturnedWaybillRecords.Count() / QtyPerChunk)
                ' One proxy client, created on the same DBMain, serves all chunks and is disposed
                ' after the last one.
                Using Client As New Proxy.Client(DB)

                For i As Integer = 1 To ChunksCount
                    ' Skip and Take select the i-th slice; with chunks of 100, chunk 2 covers
                    ' records 101 to 200.
                    Dim Chunk As List(Of WaybillRecord) = ReturnedWaybillRecords.Skip(((i - 1) * QtyPerChunk)).Take(QtyPerChunk).ToList()
                    Dim ChunkWaybillNumbers = (From WaybillRecord In Chunk
                                               Select WaybillRecord.Waybill_No)
                    ' Only the PDFs and items whose waybill number is in this chunk travel with
                    ' it, so each request carries only its own chunk's attachments.
                    Dim ChunkCommInvoices As Dictionary(Of String, Byte()) = (From O In CommInvoicesOutputDictionary
                                                                       Where ChunkWaybillNumbers.Contains(O.Key)).ToDictionary(Function(p) p.Key, Function(v) v.Value)

                    Dim ChunkCommInvoicesItems As Dictionary(Of String, List(Of WaybillItemRecord)) = (From O In CommInvoicesItemsDictionary
                                                                                     Where ChunkWaybillNumbers.Contains(O.Key)).ToDictionary(Function(p) p.Key, Function(v) v.Value)

                    ' Client info is read through the same DBMain, and every call sends the one
                    ' shared manifest record together with its chunk.
                    Client.ManifestWaybillsWithCommercialInvoicesAndItems(SettingsService.GetClientInfo(DB), ManifestRecord, Chunk, ChunkCommInvoices, ChunkCommInvoicesItems)
                Next
                End Using

                ' The commit happens only after every chunk call has returned. The caller's list
                ' is then swapped for the saved records, which carry the manifest ID, ship date
                ' and Manifested status.
                DB.DB.CompleteTransaction()
                Waybills.Clear()
                Waybills.AddRange(ReturnedWaybillRecords)
            End Using
        End Sub

        ''' <summary>
        ''' Does the same preparation as ManifestWaybills, without the short-code checks, but sends
        ''' nothing. The manifest is flagged IsManifestToFile, and the result is an XML string: an
        ''' access header followed by the serialized client info, manifest, waybills, invoice PDFs
        ''' and invoice items.
        ''' </summary>
        Public Shared Function ManifestWaybillsToFile(ByRef Waybills As List(Of WaybillRecord)) As String
            Dim ReturnedWaybillRecords As New List(Of WaybillRecord)

            Using DB = New DBMain(True)

                ' create the Manifest Record
                Dim ManifestRecord As ManifestRecord
                ManifestRecord = New ManifestRecord
                ManifestRecord.TS = Date.Now
                ManifestRecord.Name = String.Format("Manifest created on: {0}", Date.Now.ToShortDateString)
                ManifestRecord.IsManifestToFile = True
                SaveManifestRecord(ManifestRecord, DB)

                ' store the CommInvoice in a list srcature to be used in the different loops
                Dim CommInvoicesOutputDictionary As New Dictionary(Of String, Byte())
                Dim CommInvoicesItemsDictionary As New Dictionary(Of String, List(Of WaybillItemRecord))
                Dim ConsiderCommInvoiceItems As Boolean = SettingsService.GetSettings.ConsiderCommercialItemsAsWaybillItems

                For Each Waybill In Waybills
                    Dim _WaybillRecord As WaybillRecord

                    _WaybillRecord = DB.DB.SelectByKey(Of WaybillRecord)(Waybill.ID)
                    ' The same two checks as ManifestWaybills apply, and a single failure throws
                    ' and aborts the batch.
                    If _WaybillRecord.Manifest_ID <> 0 Then
                        Throw New ValidationException("One or more shipments already manifested.")
                    End If
                    If _WaybillRecord.Shpt_Status <> WaybillStatus.ValidButPending Then
                        Throw New ValidationException("One or more shipments have invalid status.")
                    End If
                    _WaybillRecord.Shpt_Status = WaybillStatus.Manifested
                    _WaybillRecord.Ship_Date = ManifestRecord.TS
                    _WaybillRecord.Manifest_ID = ManifestRecord.ID
                    _WaybillRecord.ManifestName = ManifestRecord.Name
                    SaveWaybillRecord(DB, _WaybillRecord)

                    ReturnedWaybillRecords.Add(_WaybillRecord)

                    ' get the comm invoice record
                    Dim CommInvoiceRecord As CommInvoiceRecord = Nothing
                    Dim CommInvoiceItemRecords As List(Of CommInvoiceItemRecord) = Nothing
                    CommInvoiceRecord = CommercialInvoiceService.GetByWaybillIDCommInvoiceRecord(_WaybillRecord.ID, CommInvoiceItemRecords)

                    ' create the comm invoice report
                    If CommInvoiceRecord IsNot Nothing Then
                        ' get the comm invoice for pdf output
                        Dim CommInvoiceReportEX As DevExpress.XtraReports.UI.XtraReport = GetCommInvoiceReport(CommInvoiceRecord, CommInvoiceItemRecords)
                        If CommInvoiceReportEX IsNot Nothing Then
                            Dim PDFCommInvoiceTempFile As String = Path.GetTempFileName
                            CommInvoiceReportEX.ExportToPdf(PDFCommInvoiceTempFile)
                            Dim PDFCommInvoiceBytes As Byte() = File.ReadAllBytes(PDFCommInvoiceTempFile)
                            If PDFCommInvoiceBytes IsNot Nothing Then
                                CommInvoicesOutputDictionary.Add(_WaybillRecord.Waybill_No, PDFCommInvoiceBytes)
                            End If
                            File.Delete(PDFCommInvoiceTempFile)
                        End If

                        If ConsiderCommInvoiceItems Then
                            CommInvoicesItemsDictionary.Add(_WaybillRecord.Waybill_No,
                                                                                   CommInvoiceItemRecords.ConvertAll(Function(o) New WaybillItemRecord With {
                                                                                                                                            .Description = o.Description,
                                                                                                                                            .HsCode = o.HsCode,
                                                                                                                                            .ManufacturingCountry = o.ManufacturingCountry,
                                                                                                                                            .Quantity = o.Quantity,
                                                                                                                                            .Reference = o.Reference,
                                                                                                                                            .UnitPrice = o.UnitPrice,
                                                                                                                                            .UnitType = o.UnitType
                                                                                                                                            }))
                        End If
                    End If
                Next
                ' The caller's list is replaced before serialization, so the XML carries the
                ' manifested state rather than the caller's originals.
                Waybills.Clear()
                Waybills.AddRange(ReturnedWaybillRecords)

                Dim _ClientInfo As ClientInfo
                _ClientInfo = SettingsService.GetClientInfo(DB)

                Dim sb As StringBuilder = New StringBuilder
                ' The header is built by plain string concatenation. Its entity, PIN and version
                ' elements are always empty, and the time stamp uses Now.ToString, so its format
                ' follows the current culture.
                sb.Append("<?xml version=""1.0"" encoding=""utf-8"" ?>")
                sb.Append("<WelraNoDocument>")
                sb.Append("<AccessRequest>")
                sb.Append("<DocumentType>18</DocumentType>")
                sb.Append("<EntityID></EntityID>")
                sb.Append("<EntityPIN></EntityPIN>")
                sb.Append("<Version></Version>")
                sb.Append("<TimeStamp>" & Now.ToString & "</TimeStamp>")
                sb.Append("<Reference1 />")
                sb.Append("<Reference2 />")
                sb.Append("<Reference3 />")
                sb.Append("<Reference4 />")
                sb.Append("<Reference5 />")
                sb.Append("</AccessRequest>")
                ' The order of these appends fixes the element order inside the root: client info,
                ' manifest, waybills, then PDFs and items keyed by waybill number.
                sb.Append(WCFHelper.Serialize(_ClientInfo))
                sb.Append(WCFHelper.Serialize(ManifestRecord))
                sb.Append(WCFHelper.Serialize(Waybills))
                sb.Append(WCFHelper.Serialize(CommInvoicesOutputDictionary))
                sb.Append(WCFHelper.Serialize(CommInvoicesItemsDictionary))
                sb.Append("</WelraNoDocument>")

                ' The transaction completes only after the XML has been built; the caller receives
                ' the string and decides where to write it.
                DB.DB.CompleteTransaction()

                Return sb.ToString()
            End Using

        End Function

        ''' <summary>
        ''' Returns every ValidButPending waybill, meaning validated but not yet manifested; New
        ''' records are left out.
        ''' </summary>
        Public Shared Function GetAllUnmanifestedWaybillRecords() As List(Of WaybillRecord)
            Using _DBMain As New DBMain(False)
                Return _DBMain.DB.SelectAll(Of WaybillRecord)("Shpt_Status", WaybillStatus.ValidButPending)
            End Using
        End Function

        ''' <summary>
        ''' Deletes all given waybills by ID in one transaction and commits only after the last
        ''' delete.
        ''' </summary>
        Public Shared Sub DeleteWaybillRecords(Waybills As List(Of WaybillRecord))
            Using _DBMain As New DBMain(True)
                For Each _Waybill In Waybills
                    _DBMain.DB.Delete(Of WaybillRecord)(_Waybill.ID)
                Next
                _DBMain.DB.CompleteTransaction()
            End Using
        End Sub

        ''' <summary>
        ''' Deletes a single record through a connection opened without a transaction.
        ''' </summary>
        Public Shared Sub DeleteWaybillRecord(WaybillRecord As WaybillRecord)
            Using _DBMain As New DBMain(False)
                _DBMain.DB.Delete(WaybillRecord)
            End Using
        End Sub

        ''' <summary>
        ''' Copies a stored waybill into a new row with a freshly drawn number. A missing ID returns
        ''' an empty response. A numbering failure returns its error codes and inserts nothing.
        ''' </summary>
        Public Shared Function DuplicateWaybillRecord(ID As Integer) As FunctionResponse
            Dim _Result As New FunctionResponse
            Using _DBMain As New DBMain(False)

                Dim _Waybill As WaybillRecord
                _Waybill = _DBMain.DB.SelectByKey(Of WaybillRecord)(ID)
                If _Waybill IsNot Nothing Then
                    ' The account used for numbering is the first non-empty of the shipper,
                    ' receiver and third-party numbers, the same order SaveWaybillRecord uses for
                    ' new records.
                    Dim AccountNo As String = String.Empty
                    If Not String.IsNullOrEmpty(_Waybill.Shpr_Acct_No) Then AccountNo = _Waybill.Shpr_Acct_No
                    If AccountNo = String.Empty AndAlso Not String.IsNullOrEmpty(_Waybill.Rcpt_Acct_No) Then AccountNo = _Waybill.Rcpt_Acct_No
                    If AccountNo = String.Empty AndAlso Not String.IsNullOrEmpty(_Waybill.ThirdParty_Acc_No) Then AccountNo = _Waybill.ThirdParty_Acc_No
                    Dim _Account As AccountRecord = AccountService.GetByNumberAccountRecord(AccountNo)
                    Dim RangeType As Integer = 0
                    Dim NewWaybillNumber As String = String.Empty
                    ' Drawing the number advances and saves the range counter through this
                    ' connection, which was opened without a transaction.
                    Dim _FR = GetWaybillNumber(_Account, _Waybill.Product_Group, _DBMain, RangeType, NewWaybillNumber)
                    ' Numbering errors are passed on unchanged, and the copy is not added.
                    If _FR.HasErrors Then
                        _Result.AddErrorCodes(_FR.ErrorCodes)
                    Else
                        _Waybill.Waybill_No = NewWaybillNumber
                        _Waybill.RangeType = RangeType
                        _Waybill.ID = 0
                        _Waybill.Ts = Date.Now
                        _Waybill.PrintedFlag = PrintedFlag.NotPrinted
                        _Waybill.Printed = False
                        _DBMain.DB.Add(_Waybill)
                    End If
                End If
            End Using
            Return _Result
        End Function

        ''' <summary>
        ''' Returns the first record with this number, or Nothing when there is none.
        ''' </summary>
        Public Shared Function GetByWaybillNumberWaybillRecord(WaybillNo As String) As WaybillRecord

            Using _DBMain As New DBMain(False)
                Dim _Result = _DBMain.DB.SelectAll(Of WaybillRecord)("Waybill_No", WaybillNo)
                Return _Result.FirstOrDefault
            End Using

        End Function

        Public Shared Function GetByIDWaybillRecord(WaybillID As Integer) As WaybillRecord

            Using _DBMain As New DBMain(False)
                Return _DBMain.DB.SelectByKey(Of WaybillRecord)(WaybillID)
            End Using

        End Function

        Public Shared Function GetByIDManifestRecord(ManifestID As Integer) As ManifestRecord

            Using _DBMain As New DBMain(False)
                Return _DBMain.DB.SelectByKey(Of ManifestRecord)(ManifestID)
            End Using

        End Function

        ''' <summary>
        ''' The newest ValidButPending waybill by TS counts as the last shipment. New and manifested
        ''' waybills are never considered, and Nothing is returned when no pending one exists.
        ''' </summary>
        Public Shared Function GetLastWaybill() As WaybillRecord

            Using _DBMain As New DBMain(False)
                Dim _Result = New WaybillRecord
                Dim WaybillList As List(Of WaybillRecord) = SearchWaybillRecords(New SearchOptions With {
                    .FilterOptions = {
                        New FilterByOptions("Shpt_Status", FilterByOptions.FilterOperatorOptions.EqualsTo, WaybillStatus.ValidButPending)},
                    .OrderOptions = {
                        New OrderByOptions("TS", OrderByOptions.Order.Descending)}})
                Return WaybillList.FirstOrDefault
            End Using

        End Function

        ''' <summary>
        ''' Fills the shipper block of WayBill. With KeepLastShipper on, it copies the shipper from
        ''' the newest pending waybill and ignores Account, and it leaves the record unchanged when
        ''' no such waybill exists. Otherwise it takes the address book entry for Account.Number, or
        ''' the default shipper when that number has none, together with its default department
        ''' contact.
        ''' </summary>
        Public Shared Sub AlterAccountInWaybillRecord(ByRef WayBill As WaybillRecord, Account As AccountRecord)
            Dim _Settings As SystemSettingRecord = SettingsService.GetSettings
            Dim _SystemSetting = SettingsService.GetSettings
            If _SystemSetting.KeepLastShipper Then
                Dim LastWaybill = New WaybillRecord
                LastWaybill = GetLastWaybill()
                If LastWaybill IsNot Nothing Then
                    WayBill.Shpr_Acct_No = LastWaybill.Shpr_Acct_No
                    WayBill.Shpr_Company = LastWaybill.Shpr_Company
                    WayBill.Shpr_Company = LastWaybill.Shpr_Company
                    WayBill.Shpr_Addr1 = LastWaybill.Shpr_Addr1
                    WayBill.Shpr_Addr2 = LastWaybill.Shpr_Addr2
                    WayBill.Shpr_Addr3 = LastWaybill.Shpr_Addr3
                    WayBill.Shpr_City = LastWaybill.Shpr_City
                    WayBill.Shpr_Zip = LastWaybill.Shpr_Zip
                    WayBill.Shpr_State = LastWaybill.Shpr_State
                    WayBill.Shpr_Country = LastWaybill.Shpr_Country
                    WayBill.Shpr_Phone1 = LastWaybill.Shpr_Phone1
                    WayBill.Shpr_Fax = LastWaybill.Shpr_Fax
                    WayBill.Shpr_ID = LastWaybill.Shpr_ID
                    WayBill.Shpr_Dept = LastWaybill.Shpr_Dept
                    WayBill.Shpr_Name = LastWaybill.Shpr_Name
                    WayBill.Shpr_Email = LastWaybill.Shpr_Email
                    WayBill.Shpr_Phone2 = LastWaybill.Shpr_Phone2
                    WayBill.Shpr_Dept = LastWaybill.Shpr_Dept
                    WayBill.Shpr_ContactID = LastWaybill.Shpr_ContactID
                End If
            Else
                Dim _AddressBookRecord As AddressBookRecord = Nothing
                Dim _DepartmentContactRecords As List(Of DepartmentContactRecord) = Nothing
                Dim _DepartmentContactRecord As DepartmentContactRecord = Nothing

                _AddressBookRecord = AddressBookService.GetByAccountNumberAddressBookRecord(Account.Number)
                Dim _AddressBookID As Integer

                If _AddressBookRecord IsNot Nothing Then
                    _DepartmentContactRecords = AddressBookService.GetDepartmentsContancts(_AddressBookRecord.ID)
                    ' When the contact lookup returns Nothing, an empty contact stands in, so the
                    ' name, email, phone and contact ID below take that record's defaults.
                    If _DepartmentContactRecords Is Nothing Then
                        _DepartmentContactRecord = New DepartmentContactRecord()
                    Else
                    ' Single requires exactly one default contact; none, or several, throw
                    ' InvalidOperationException.
                    _DepartmentContactRecord = _DepartmentContactRecords.Where(Function(o) o.Dept_Default).Single
                    End If
                Else
                    ' When the account has no address book entry, the default shipper is used
                    ' instead, and its contact list must then also hold exactly one default.
                    _AddressBookRecord = AddressBookService.GetDefaultShipper(_DepartmentContactRecords, Nothing)
                    _DepartmentContactRecord = _DepartmentContactRecords.Where(Function(o) o.Dept_Default).Single
                End If
                _AddressBookID = _AddressBookRecord.ID
                WayBill.Shpr_Acct_No = _AddressBookRecord.Shpr_Acct_No
                WayBill.Shpr_Company = _AddressBookRecord.Company_Name
                WayBill.Shpr_Company = _AddressBookRecord.Company_Name
                WayBill.Shpr_Addr1 = _AddressBookRecord.Address_Line_1
                WayBill.Shpr_Addr2 = _AddressBookRecord.Address_Line_2
                WayBill.Shpr_Addr3 = _AddressBookRecord.Address_Line_3
                WayBill.Shpr_City = _AddressBookRecord.City
                WayBill.Shpr_Zip = _AddressBookRecord.Post_Code
                WayBill.Shpr_State = _AddressBookRecord.State
                WayBill.Shpr_Country = _AddressBookRecord.Country_Code
                WayBill.Shpr_Phone1 = _AddressBookRecord.Tel_No
                WayBill.Shpr_Fax = _AddressBookRecord.Fax_No
                WayBill.Shpr_ID = _AddressBookID
                ' Shpr_Dept first gets the address book ID here and is then overwritten by the
                ' contact's Dept_Name a few lines below, so the department name is what remains.
                WayBill.Shpr_Dept = _AddressBookRecord.ID
                WayBill.Shpr_Name = _DepartmentContactRecord.Dept_ContactName
                WayBill.Shpr_Email = _DepartmentContactRecord.Dept_ContactEmail
                WayBill.Shpr_Phone2 = _DepartmentContactRecord.Dept_ContactMobile
                WayBill.Shpr_Dept = _DepartmentContactRecord.Dept_Name
                WayBill.Shpr_ContactID = _DepartmentContactRecord.ID
            End If
        End Sub

        ''' <summary>
        ''' Builds one default waybill from settings, the default shipper and the default receiver,
        ''' and returns it Count times in a list.
        ''' </summary>
        Public Shared Function GetNewWaybillRecords(Count As Integer) As List(Of WaybillRecord)

            Dim _WR As New WaybillRecord
            Dim _SS As SystemSettingRecord = Nothing
            Dim _AddressBookShpr As AddressBookRecord = Nothing
            Dim _DepartmentContactRecordsShip As New List(Of DepartmentContactRecord)
            Dim _DepartmentContactRecordShip As DepartmentContactRecord = Nothing
            Dim _AddressBookRecv As AddressBookRecord = Nothing
            Dim _DepartmentContactRecordsRecv As New List(Of DepartmentContactRecord)
            Dim _DepartmentContactRecordRecv As DepartmentContactRecord = Nothing
            Dim _AddressBookID As Integer

            Using _DBMain As New DBMain(False)

                _SS = SettingsService.GetSettings

                _AddressBookShpr = AddressBookService.GetDefaultShipper(_DepartmentContactRecordsShip, Nothing)
                _AddressBookRecv = AddressBookService.GetDefaultReceiver(_DepartmentContactRecordsRecv, Nothing)
                ' Find, unlike the Single used in NewWaybillRecord, returns Nothing when no
                ' contact is marked default, so a missing default contact only leaves the contact
                ' fields unset.
                If _DepartmentContactRecordsShip IsNot Nothing AndAlso _DepartmentContactRecordsShip.Count > 0 Then
                    _DepartmentContactRecordShip = _DepartmentContactRecordsShip.Find(Function(o) o.Dept_Default)
                End If
                If _DepartmentContactRecordsRecv IsNot Nothing AndAlso _DepartmentContactRecordsRecv.Count > 0 Then
                    _DepartmentContactRecordRecv = _DepartmentContactRecordsRecv.Find(Function(o) o.Dept_Default)
                End If
            End Using

            With _WR
                .Shpt_Status = WaybillStatus.New
                .Last_Modified = Date.Now
                .Ts = Date.Now
                .Sentby_Login = "Admin"
                ' Origin, units, payment method, description and currencies come from settings.
                ' Money fields start at 0, and the weight starts at the default weight, with
                ' chargeable weight equal to it.
                .Origin_Code = _SS.Station_ID
                .Weight_Unit = _SS.Default_Unit
                .Volume_Unit = _SS.Default_VolUnit
                .Payment_method = _SS.Default_Pay_Method
                .Description_Of_Goods = _SS.Default_Commodity_Description
                .Charges_Wgt = 0
                .Charges_APX = 0
                .Charges_Other = 0
                .Customs_Value = 0
                .Tax = 0
                .Discount = 0
                .COD_Value = 0
                .Customs_Currency = _SS.Default_Currency
                .COD_Currency = _SS.Default_Currency
                .Shpt_Weight = _SS.Default_Wgt.Value
                .No_of_Pieces = 1
                .Chargeable_Weight = .Shpt_Weight
                .Shpt_Volume = 0
                .Customs_Currency = _SS.Default_Currency
                .COD_Currency = _SS.Default_Currency
                .Rcpt_ID = 0
                .No_of_Pieces = 1
                .Notify_Receiver_Shipping = False
                .Notify_Receiver_Delivery = False
                .Notify_Shipper_Shipping = False
                .Notify_Shipper_Delivery = False

                If _AddressBookShpr IsNot Nothing Then

                    .Shpr_Acct_No = _AddressBookShpr.Shpr_Acct_No
                    .Shpr_Company = _AddressBookShpr.Company_Name
                    .Shpr_Company = _AddressBookShpr.Company_Name
                    .Shpr_Addr1 = _AddressBookShpr.Address_Line_1
                    .Shpr_Addr2 = _AddressBookShpr.Address_Line_2
                    .Shpr_Addr3 = _AddressBookShpr.Address_Line_3
                    .Shpr_City = _AddressBookShpr.City
                    .Shpr_Zip = _AddressBookShpr.Post_Code
                    .Shpr_State = _AddressBookShpr.State
                    ' The shipper country comes from the settings' country code, not from the
                    ' address book entry.
                    .Shpr_Country = _SS.Country_Code
                    .Shpr_Phone1 = _AddressBookShpr.Tel_No
                    .Shpr_Fax = _AddressBookShpr.Fax_No
                    .Shpr_ID = _AddressBookShpr.ID
                    .Shpr_Dept = _AddressBookShpr.ID
                End If

                If _DepartmentContactRecordShip IsNot Nothing Then
                    .Shpr_Name = _DepartmentContactRecordShip.Dept_ContactName
                    .Shpr_Email = _DepartmentContactRecordShip.Dept_ContactEmail
                    .Shpr_Phone2 = _DepartmentContactRecordShip.Dept_ContactMobile
                    ' When a default contact exists, its Dept_Name replaces the address book ID
                    ' written to Shpr_Dept above.
                    .Shpr_Dept = _DepartmentContactRecordShip.Dept_Name
                    .Shpr_ContactID = _DepartmentContactRecordShip.ID
                End If

                If _AddressBookRecv IsNot Nothing Then
                    .Rcpt_Addr1 = _AddressBookRecv.Address_Line_1
                    .Rcpt_City = _AddressBookRecv.City
                    .Rcpt_Country = _AddressBookRecv.Country_Code
                    .Rcpt_Email = _AddressBookRecv.E_Mail
                    .Rcpt_Fax = _AddressBookRecv.Fax_No
                    .Rcpt_ID = _AddressBookRecv.ID
                    .Rcpt_LookupRef = _AddressBookRecv.Company_Ref
                    .Rcpt_Name = _AddressBookRecv.Company_Name
                    .Rcpt_Phone1 = _AddressBookRecv.Tel_No
                    .Rcpt_Ref = String.Empty
                    .Rcpt_State = _AddressBookRecv.State
                    .Rcpt_Zip = _AddressBookRecv.Post_Code
                End If

                If _DepartmentContactRecordRecv IsNot Nothing Then
                    ' The receiver contact's name goes into Rcpt_Co_Dept, and its phone rather
                    ' than its mobile goes into Rcpt_Phone2.
                    .Rcpt_Co_Dept = _DepartmentContactRecordRecv.Dept_ContactName
                    .Rcpt_ContactID = _DepartmentContactRecordRecv.ID
                    .Rcpt_Phone2 = _DepartmentContactRecordRecv.Dept_ContactPhone
                End If

            End With

            Return Enumerable.Repeat(_WR, Count).ToList

        End Function

        ''' <summary>
        ''' Creates an unsaved waybill with settings defaults, a shipper and, when available, the
        ''' default receiver. Batch skips the KeepLastShipper path, so imports always start from the
        ''' default shipper. A default shipper with exactly one default contact must exist, because
        ''' both are read on every call.
        ''' </summary>
        Public Shared Function NewWaybillRecord(Optional Batch As Boolean = False) As WaybillRecord

            Dim _WR As New WaybillRecord
            Dim _SS As SystemSettingRecord
            Dim _AddressBookShpr As AddressBookRecord = Nothing
            Dim _DepartmentContactRecordsShip As New List(Of DepartmentContactRecord)
            Dim _DepartmentContactRecordShip As DepartmentContactRecord
            Dim _AddressBookRecv As AddressBookRecord = Nothing
            Dim _DepartmentContactRecordsRecv As New List(Of DepartmentContactRecord)
            Dim _DepartmentContactRecordRecv As DepartmentContactRecord
            Dim _AddressBookID As Integer

            Using _DBMain As New DBMain(False)

                _SS = SettingsService.GetSettings
                _AddressBookShpr = AddressBookService.GetDefaultShipper(_DepartmentContactRecordsShip, Nothing)
                _AddressBookRecv = AddressBookService.GetDefaultReceiver(_DepartmentContactRecordsRecv, Nothing)
                If _AddressBookRecv IsNot Nothing Then
                    ' SingleOrDefault leaves the receiver contact as Nothing when none is marked
                    ' default, which makes the code below skip the whole receiver block; several
                    ' defaults still throw.
                    _DepartmentContactRecordRecv = _DepartmentContactRecordsRecv.Where(Function(o) o.Dept_Default).SingleOrDefault
                End If
                ' Single throws when the default shipper has zero or several default contacts,
                ' even when KeepLastShipper would later copy the shipper from another waybill.
                _DepartmentContactRecordShip = _DepartmentContactRecordsShip.Where(Function(o) o.Dept_Default).Single
                ' A missing default shipper makes this line throw. Its ID also becomes Shpr_ID in
                ' the KeepLastShipper branch.
                _AddressBookID = _AddressBookShpr.ID

                With _WR
                    .Shpt_Status = WaybillStatus.New
                    .Last_Modified = Date.Now
                    .Ts = Date.Now
                    .Sentby_Login = "Admin"
                    .Origin_Code = _SS.Station_ID
                    .Weight_Unit = _SS.Default_Unit
                    .Volume_Unit = _SS.Default_VolUnit
                    .Payment_method = _SS.Default_Pay_Method
                    .Description_Of_Goods = _SS.Default_Commodity_Description
                    .Charges_Wgt = 0
                    .Charges_APX = 0
                    .Charges_Other = 0
                    .Tax = 0
                    .Discount = 0
                    .Customs_Value = 0
                    .Customs_Currency = _SS.Default_Currency
                    .COD_Value = 0
                    .COD_Currency = _SS.Default_Currency
                    ' The shield amount starts at zero in the default currency; SaveWaybillRecord
                    ' may later set it from the customs value.
                    .ShieldAmount = 0
                    .ShieldCurrency = _SS.Default_Currency
                    .Shpt_Weight = _SS.Default_Wgt.Value
                    .No_of_Pieces = 1
                    .Chargeable_Weight = .Shpt_Weight
                    .Shpt_Volume = 0
                    .Rcpt_ID = 0
                    .Notify_Receiver_Shipping = False
                    .Notify_Receiver_Delivery = False
                    .Notify_Shipper_Shipping = False
                    .Notify_Shipper_Delivery = False

                    ' Only interactive creation honors KeepLastShipper. The last pending waybill
                    ' supplies every shipper field except Shpr_ID, which stays the default address
                    ' book ID.
                    If Not Batch AndAlso SettingsService.GetSettings.KeepLastShipper Then
                        Dim LastWaybill = New WaybillRecord
                        LastWaybill = GetLastWaybill()
                        If LastWaybill IsNot Nothing Then
                            .Shpr_Acct_No = LastWaybill.Shpr_Acct_No
                            .Shpr_Company = LastWaybill.Shpr_Company
                            .Shpr_Company = LastWaybill.Shpr_Company
                            .Shpr_Addr1 = LastWaybill.Shpr_Addr1
                            .Shpr_Addr2 = LastWaybill.Shpr_Addr2
                            .Shpr_Addr3 = LastWaybill.Shpr_Addr3
                            .Shpr_City = LastWaybill.Shpr_City
                            .Shpr_Zip = LastWaybill.Shpr_Zip
                            .Shpr_State = LastWaybill.Shpr_State
                            .Shpr_Country = LastWaybill.Shpr_Country
                            .Shpr_Phone1 = LastWaybill.Shpr_Phone1
                            .Shpr_Fax = LastWaybill.Shpr_Fax
                            .Shpr_ID = _AddressBookID
                            .Shpr_Dept = LastWaybill.Shpr_Dept
                            .Shpr_Name = LastWaybill.Shpr_Name
                            .Shpr_Email = LastWaybill.Shpr_Email
                            .Shpr_Phone2 = LastWaybill.Shpr_Phone2
                            .Shpr_Dept = LastWaybill.Shpr_Dept
                            .Shpr_ContactID = LastWaybill.Shpr_ContactID
                        Else
                            ' With no pending waybill to copy from, the default shipper is used
                            ' exactly as in the branch below.
                            .Shpr_Acct_No = _AddressBookShpr.Shpr_Acct_No
                            .Shpr_Company = _AddressBookShpr.Company_Name
                            .Shpr_Company = _AddressBookShpr.Company_Name
                            .Shpr_Addr1 = _AddressBookShpr.Address_Line_1
                            .Shpr_Addr2 = _AddressBookShpr.Address_Line_2
                            .Shpr_Addr3 = _AddressBookShpr.Address_Line_3
                            .Shpr_City = _AddressBookShpr.City
                            .Shpr_Zip = _AddressBookShpr.Post_Code
                            .Shpr_State = _AddressBookShpr.State
                            .Shpr_Country = _SS.Country_Code
                            .Shpr_Phone1 = _AddressBookShpr.Tel_No
                            .Shpr_Fax = _AddressBookShpr.Fax_No
                            .Shpr_ID = _AddressBookID
                            .Shpr_Dept = _AddressBookShpr.ID
                            .Shpr_Name = _DepartmentContactRecordShip.Dept_ContactName
                            .Shpr_Email = _DepartmentContactRecordShip.Dept_ContactEmail
                            .Shpr_Phone2 = _DepartmentContactRecordShip.Dept_ContactMobile
                            .Shpr_Dept = _DepartmentContactRecordShip.Dept_Name
                            .Shpr_ContactID = _DepartmentContactRecordShip.ID
                        End If
                    Else
                        .Shpr_Acct_No = _AddressBookShpr.Shpr_Acct_No
                        .Shpr_Company = _AddressBookShpr.Company_Name
                        .Shpr_Company = _AddressBookShpr.Company_Name
                        .Shpr_Addr1 = _AddressBookShpr.Address_Line_1
                        .Shpr_Addr2 = _AddressBookShpr.Address_Line_2
                        .Shpr_Addr3 = _AddressBookShpr.Address_Line_3
                        .Shpr_City = _AddressBookShpr.City
                        .Shpr_Zip = _AddressBookShpr.Post_Code
                        .Shpr_State = _AddressBookShpr.State
                        .Shpr_Country = _SS.Country_Code
                        .Shpr_Phone1 = _AddressBookShpr.Tel_No
                        .Shpr_Fax = _AddressBookShpr.Fax_No
                        .Shpr_ID = _AddressBookID
                        .Shpr_Dept = _AddressBookShpr.ID
                        .Shpr_Name = _DepartmentContactRecordShip.Dept_ContactName
                        .Shpr_Email = _DepartmentContactRecordShip.Dept_ContactEmail
                        .Shpr_Phone2 = _DepartmentContactRecordShip.Dept_ContactMobile
                        .Shpr_Dept = _DepartmentContactRecordShip.Dept_Name
                        .Shpr_ContactID = _DepartmentContactRecordShip.ID
                    End If

                    ' The receiver block is filled only when both the default receiver and its
                    ' default contact exist; otherwise Rcpt_ID stays 0 as set above.
                    If _AddressBookRecv IsNot Nothing And _DepartmentContactRecordRecv IsNot Nothing Then
                        .Rcpt_Addr1 = _AddressBookRecv.Address_Line_1
                        .Rcpt_City = _AddressBookRecv.City
                        .Rcpt_Co_Dept = _DepartmentContactRecordRecv.Dept_ContactName
                        .Rcpt_ContactID = _DepartmentContactRecordRecv.ID
                        .Rcpt_Country = _AddressBookRecv.Country_Code
                        .Rcpt_Email = _AddressBookRecv.E_Mail
                        .Rcpt_Fax = _AddressBookRecv.Fax_No
                        .Rcpt_ID = _AddressBookRecv.ID
                        .Rcpt_LookupRef = _AddressBookRecv.Company_Ref
                        .Rcpt_Name = _AddressBookRecv.Company_Name
                        .Rcpt_Phone1 = _AddressBookRecv.Tel_No
                        .Rcpt_Phone2 = _DepartmentContactRecordRecv.Dept_ContactPhone
                        .Rcpt_Ref = ""
                        .Rcpt_State = _AddressBookRecv.State
                        .Rcpt_Zip = _AddressBookRecv.Post_Code
                    End If

                    ' Tax, invoice, IOSS and EORI fields start as empty strings rather than
                    ' Nothing.
                    .ShipperTaxID = String.Empty
                    .ConsigneeTaxID = String.Empty
                    .InvoiceNumber = String.Empty
                    .InvoiceDate = String.Empty
                    .TaxPaid = False
                    .TaxAmount = 0
                    .ExporterType = String.Empty

                    .Shipper_IOSS = String.Empty
                    .ShipperEORI = String.Empty
                    .ConsigneeEORI = String.Empty

                End With

                Return _WR
            End Using

        End Function

        ''' <summary>
        ''' Validates, normalizes, numbers and stores a waybill through the given DBMain, and can
        ''' also update the address book. Only records with status New go through full validation;
        ''' other statuses go straight to the normalization that follows it. Any error code returned
        ''' means the record was not stored in this call. With AllowErrorState, an invalid record is
        ''' stored as New and no codes are returned.
        ''' </summary>
        Friend Shared Function SaveWaybillRecord(DB As DBMain, ByRef WaybillRecord As WaybillRecord, Optional AllowErrorState As Boolean = False, Optional SaveShipper As Boolean = False, Optional SaveConsignee As Boolean = False, Optional IsRoadFreight As Boolean = False) As FunctionResponse

            ' The COD service is added before validation so the services check sees it. With a COD
            ' currency and a positive value, an empty list becomes CODS, SHIELD becomes
            ' SHIELD,CODS, and any list that already contains the text COD is left alone.
            If Not String.IsNullOrEmpty(WaybillRecord.COD_Currency) AndAlso WaybillRecord.COD_Value > 0 Then
                If String.IsNullOrEmpty(WaybillRecord.Services) Then
                    WaybillRecord.Services = "CODS"
                ElseIf Not WaybillRecord.Services.Contains("COD") Then
                    WaybillRecord.Services &= ",CODS"
                End If
            End If

            Dim _FR = New FunctionResponse

            ' Settings are read once here and reused for the origin, reference and shield rules.
            Dim SS = SettingsService.GetSettings

            With WaybillRecord
                If .Shpt_Status = WaybillStatus.New Then

                    ' Chargeable weight is the larger of weight and volume: weight 2 and volume
                    ' 3.5 give 3.5. A tie takes the volume, which is the same number.
                    If .Shpt_Weight > .Shpt_Volume Then
                        .Chargeable_Weight = .Shpt_Weight
                    Else
                        .Chargeable_Weight = .Shpt_Volume
                    End If

                    ' Each check adds to the session, and the session is inspected only once, at
                    ' the end, so one save can report several problems together.
                    Dim VS = New ValidationSession
                    Dim Country As New CountryRecord
                    ' Country handling matches BuildWaybill: Nothing keeps a blank CountryRecord's
                    ' ID, an unresolved value becomes empty, and a resolved value is replaced by
                    ' its ID.
                    If .Rcpt_Country IsNot Nothing Then Country = AddressService.ResolveCountry(.Rcpt_Country)
                    If Country IsNot Nothing Then
                        .Rcpt_Country = Country.ID
                    Else
                        .Rcpt_Country = ""
                    End If
                    VS.ValidateControl(.Rcpt_Email, "Consignee Email", DataType.ControlEmail, True)
                    VS.ValidateControl(.Rcpt_Fax, "Consignee Fax", DataType.ControlPhone, True)
                    VS.ValidateAddressLine1(.Rcpt_Addr1)
                    VS.ValidateControl(.Rcpt_Co_Dept, "Consignee Company/Dept", DataType.ControlText, True)
                    VS.ValidateControl(.Rcpt_Name, "Consignee Name", DataType.ControlText)
                    VS.ValidateControl(.Rcpt_Ref, "Recipient ref.", DataType.ControlText, True)
                    VS.ValidateControl(.Description_Of_Goods, "Commodity Description", DataType.ControlText)
                    ' The receiver address is resolved for delivery, using the product and
                    ' services. On success, the resolver's normalized city, state and zip replace
                    ' the entered ones, and its entity code becomes Dest_Code.
                    Dim AddressResolverReceiver As New AddressResolverData
                    AddressResolverReceiver.City = .Rcpt_City
                    AddressResolverReceiver.Country = .Rcpt_Country
                    AddressResolverReceiver.OriginEntityCode = SS.Station_ID
                    AddressResolverReceiver.ProductGroup = .Product_Group
                    AddressResolverReceiver.ProductType = .Product
                    AddressResolverReceiver.ServiceType = "DLV"
                    AddressResolverReceiver.State = .Rcpt_State
                    AddressResolverReceiver.ZipCode = .Rcpt_Zip
                    AddressResolverReceiver.AdditionalServices = .Services
                    VS.ValidateAddress(AddressResolverReceiver, "Receiver", IsShipper:=False)
                    ' Dest_Code is set only when resolution succeeds, so a failed receiver address
                    ' keeps the previous Dest_Code; when that was empty, the product and shield
                    ' checks below are skipped.
                    If AddressResolverReceiver.ValidationError = String.Empty Then
                        .Rcpt_City = AddressResolverReceiver.City
                        .Rcpt_State = AddressResolverReceiver.State
                        .Rcpt_Zip = AddressResolverReceiver.ZipCode
                        .Dest_Code = AddressResolverReceiver.EntityCode
                    End If

                    VS.ValidateControl(.Shpr_Phone1, "Shipper Phone", DataType.ControlPhone, False)
                    VS.ValidateControl(.Shpr_State, "Shipper State", DataType.ControlText, True)
                    VS.ValidateControl(.Shpr_Zip, "Shipper Zip Code", DataType.ControlText, True)
                    VS.ValidateControl(.Shpr_City, "Shipper City/area", DataType.ControlText)
                    VS.ValidateControl(.Shpr_Addr1, "Shipper AddressLine1", DataType.ControlText)
                    VS.ValidateControl(.Shpr_Name, "Shipper Name")
                    VS.ValidateControl(.Shpr_Company, "Shipper Company Name")
                    VS.ValidateControl(.Shpr_Email, "Shipper eMail", DataType.ControlEmail, True)
                    VS.ValidateControl(.Shpr_Fax, "Shipper Fax", DataType.ControlPhone, True)
                    VS.ValidateControl(.Shpr_Dept, "Shipper Department", DataType.ControlText, True)
                    VS.ValidateControl(.Shpr_Country, "Shipper Country")
                    VS.ValidateControl(.Shpr_Country, "ZipCode", DataType.ControlZipCode, True, .Shpr_Zip)

                    ' Export payment rules: prepaid checks the shipper's country and collect
                    ' checks the receiver's. Third party and domestic shipments get no country
                    ' check here.
                    Select Case .Product_Group
                        Case "EXP"
                            Select Case .Payment_method
                                Case "P"
                                    VS.ValidateShipperCountry(.Shpr_Country)
                                Case "C"
                                    VS.ValidateReceiverCountry(.Rcpt_Country)
                            End Select
                    End Select

                    ' A reference is demanded only when the settings require it, and it is checked
                    ' on Waybill_Ref.
                    If SS.ReferenceRequired Then VS.ValidateShipperRefRequired(.Waybill_Ref)

                    ' The shipper is resolved as a pickup for export and as a delivery point
                    ' otherwise. Product_Group must not be Nothing, because Trim is called on it.
                    Dim AddressResolverShipper As New AddressResolverData
                    AddressResolverShipper.City = .Shpr_City
                    AddressResolverShipper.Country = .Shpr_Country
                    AddressResolverShipper.ProductGroup = .Product_Group
                    AddressResolverShipper.ProductType = .Product

                    If .Product_Group.Trim.ToUpper = "EXP" Then
                        AddressResolverShipper.ServiceType = "PKUP"
                    Else
                        AddressResolverShipper.ServiceType = "DLV"
                    End If

                    AddressResolverShipper.State = .Shpr_State
                    AddressResolverShipper.ZipCode = .Shpr_Zip
                    AddressResolverShipper.AdditionalServices = .Services
                    VS.ValidateAddress(AddressResolverShipper, "Shipper")
                    If AddressResolverShipper.ValidationError = String.Empty Then
                        .Shpr_City = AddressResolverShipper.City
                        .Shpr_State = AddressResolverShipper.State
                        .Shpr_Zip = AddressResolverShipper.ZipCode
                    End If
                    ' Origin_Code follows the resolver's entity code whenever one came back, even
                    ' when the shipper address produced a validation error.
                    If AddressResolverShipper.EntityCode <> String.Empty Then
                        .Origin_Code = AddressResolverShipper.EntityCode
                    End If

                    Dim AccountNumber As String = String.Empty
                    Dim EntityCode As String = String.Empty
                    Dim _AccountRecord As AccountRecord = Nothing
                    ' The paying account depends on the payment method; an unknown method leaves
                    ' the number empty.
                    Select Case .Payment_method
                        Case "P" ' Prepaid
                            AccountNumber = .Shpr_Acct_No
                        Case "C" ' Collect
                            AccountNumber = .Rcpt_Acct_No
                        Case "3" ' Third Party
                            AccountNumber = .ThirdParty_Acc_No
                    End Select
                    _AccountRecord = AccountService.GetByNumberAccountRecord(AccountNumber)

                    ' A missing paying account stops the save at once, before the validation
                    ' result is checked, so even AllowErrorState cannot keep such a record.
                    If _AccountRecord Is Nothing Then
                        _FR.AddErrorCode(New ErrorCode("AccountNotFound"))
                        Return _FR
                    End If

                    ' The account's entity is used by the payment-type check below.
                    EntityCode = _AccountRecord.Entity

                    ' The payment type is checked against the origin, destination and account
                    ' entity codes. For third party it is checked only on domestic shipments.
                    Select Case .Payment_method
                        Case "P" ' Prepaid
                            If Not String.IsNullOrEmpty(WaybillRecord.Shpr_Acct_No) Then
                                VS.ValidatePaymentType(WaybillRecord.Payment_method, AddressResolverShipper.EntityCode, AddressResolverReceiver.EntityCode, EntityCode)
                            End If
                        Case "C" ' Collect
                            If Not String.IsNullOrEmpty(WaybillRecord.Rcpt_Acct_No) Then
                                VS.ValidatePaymentType(WaybillRecord.Payment_method, AddressResolverShipper.EntityCode, AddressResolverReceiver.EntityCode, EntityCode)

                            End If
                        Case "3" ' Third Party
                            If Not String.IsNullOrEmpty(WaybillRecord.ThirdParty_Acc_No) Then
                                If WaybillRecord.Product_Group = "DOM" Then
                                    VS.ValidatePaymentType(WaybillRecord.Payment_method, AddressResolverShipper.EntityCode, AddressResolverReceiver.EntityCode, EntityCode)

                                End If
                            End If
                    End Select

                    ' Services are validated only when some are set, and the COD rules also use
                    ' the origin and destination codes.
                    If Not String.IsNullOrEmpty(WaybillRecord.Services) Then
                        VS.ValidateControl(WaybillRecord.Services, "Services", DataType.ControlServices, False, WaybillRecord.Product, WaybillRecord.COD_Value)
                        VS.ValidateCOD(WaybillRecord.Services, WaybillRecord.Product_Group, WaybillRecord.COD_Value, WaybillRecord.COD_Currency, WaybillRecord.Origin_Code, WaybillRecord.Dest_Code)
                    End If

                    ' The customs, requested-shield and shield-all steps all need a destination
                    ' code, a product code and its lookup record; without them all three are
                    ' skipped.
                    If Not String.IsNullOrEmpty(WaybillRecord.Dest_Code) Then

                        Dim _ProductRecord = LookupListsService.GetByProductCodeProductRecord(WaybillRecord.Product)
                        If Not String.IsNullOrEmpty(WaybillRecord.Product) AndAlso Not _ProductRecord Is Nothing Then

                            Dim _CompanyProductTypeRecord As CompanyProductTypeRecord = LookupListsService.GetCompanyProductTypeRecord(WaybillRecord.Dest_Code, WaybillRecord.Product_Group, WaybillRecord.Product)

                            ' A customs value is required when either the company product type for
                            ' this destination or the product itself is dutiable. A company record
                            ' that is not dutiable falls back to the product's flag.
                            If _CompanyProductTypeRecord IsNot Nothing AndAlso _CompanyProductTypeRecord.Dutiable Then
                                VS.ValidateCustomsValue(WaybillRecord.Customs_Value)
                            Else
                                If _ProductRecord.Dutiable Then
                                    VS.ValidateCustomsValue(WaybillRecord.Customs_Value)
                                End If
                            End If

                            ' A requested SHIELD, in any letter case, must fall within the product
                            ' group's minimum and maximum in USD. The amount is converted first
                            ' unless its currency is already USD.
                            If SS.ShieldEnabled _
                                AndAlso Not String.IsNullOrEmpty(WaybillRecord.Services) _
                                AndAlso WaybillRecord.Services.Contains("SHIELD", StringComparison.InvariantCultureIgnoreCase) Then

                                Dim ShieldRange = GetShieldMinMaxAmounts(WaybillRecord.Product_Group)
                                Dim ShieldAmountInUSD As Single = WaybillRecord.ShieldAmount

                                If Not String.Equals(WaybillRecord.ShieldCurrency, "USD", StringComparison.InvariantCultureIgnoreCase) Then
                                    ShieldAmountInUSD = LookupListsService.ConvertValueToUSD(WaybillRecord.ShieldAmount, WaybillRecord.ShieldCurrency)
                                End If

                                VS.ValidateShieldCustomsValue(ShieldAmountInUSD, ShieldRange.Item1, ShieldRange.Item2)
                            End If

                            ' Shield-all settings come from the paying account: domestic ones for
                            ' DOM and export ones for any other group.
                            Dim IsShield As Boolean = False
                            Dim ShieldAllAmount As Single = 0
                            Dim ShieldAllCurrency As String = String.Empty

                            If WaybillRecord.Product_Group = "DOM" Then
                                IsShield = _AccountRecord.IsShieldAllDomShipmentsEnabled
                                ShieldAllAmount = _AccountRecord.ShieldAllDomShipmentsAmount
                                ShieldAllCurrency = _AccountRecord.ShieldAllDomShipmentsCurrency
                            Else
                                IsShield = _AccountRecord.IsShieldAllExpShipmentsEnabled
                                ShieldAllAmount = _AccountRecord.ShieldAllExpShipmentsAmount
                                ShieldAllCurrency = _AccountRecord.ShieldAllExpShipmentsCurrency
                            End If

                            ' When shield-all is on and the customs value reaches the account
                            ' threshold, both compared in USD, the shield covers the full customs
                            ' value in its own currency. For example, customs of 250 USD against a
                            ' 200 USD threshold gives ShieldAmount 250 in USD, and Services CODS
                            ' becomes CODS,SHIELD. This runs after the services check, so a SHIELD
                            ' added here is not validated in the same pass.
                            If IsShield Then
                                Dim CustomsValueInUSD As Single = WaybillRecord.Customs_Value
                                If Not String.Equals(WaybillRecord.Customs_Currency, "USD", StringComparison.InvariantCultureIgnoreCase) Then
                                    CustomsValueInUSD = LookupListsService.ConvertValueToUSD(WaybillRecord.Customs_Value, WaybillRecord.Customs_Currency)
                                End If

                                Dim ShieldAmountInUSD As Single = ShieldAllAmount
                                If Not String.Equals(ShieldAllCurrency, "USD", StringComparison.InvariantCultureIgnoreCase) Then
                                    ShieldAmountInUSD = LookupListsService.ConvertValueToUSD(ShieldAllAmount, ShieldAllCurrency)
                                End If

                                If CustomsValueInUSD >= ShieldAmountInUSD Then
                                    WaybillRecord.ShieldAmount = WaybillRecord.Customs_Value
                                    WaybillRecord.ShieldCurrency = WaybillRecord.Customs_Currency
                                    If String.IsNullOrEmpty(WaybillRecord.Services) Then
                                        WaybillRecord.Services = "SHIELD"
                                    ElseIf Not WaybillRecord.Services.Contains("SHIELD") Then
                                        WaybillRecord.Services &= String.Format(",{0}", "SHIELD")
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' Domestic and international routes are validated separately, and GST rules
                    ' apply only to non-domestic shipments.
                    If .Product_Group = "DOM" Then
                        VS.ValidateDomestic(.Shpr_Country, .Rcpt_Country, IsRoadFreight)
                    Else
                        VS.ValidateInternational(.Shpr_Country, .Rcpt_Country, IsRoadFreight)
                        VS.ValidateGstRules(WaybillRecord)
                    End If

                    VS.ValidateEmailNotifications(WaybillRecord)
                    VS.ValidateShortCode(WaybillRecord)

                    ' Promotion to ValidButPending happens only with no errors, and that status is
                    ' what ManifestWaybills requires. The stored error text is cleared at the same
                    ' time.
                    If Not VS.HasErrors Then
                        .Shpt_Status = WaybillStatus.ValidButPending
                        .Validation_Error = Nothing
                    Else
                        If AllowErrorState Then
                            ' Allow the waybill to be saved but in error state
                            .Shpt_Status = WaybillStatus.New
                            .Validation_Error = VS.ErrorCodesText
                        Else
                            ' Without AllowErrorState the record is not stored, and the caller
                            ' gets the collected error codes.
                            _FR.AddErrorCodes(VS.ErrorCodes)
                            Return _FR
                        End If
                    End If
                End If

                ' This block runs for every status. Last_Modified keeps only the date, country and
                ' product names are looked up again, and the volume unit follows the weight unit:
                ' cm for KG and in for anything else.
                .Last_Modified = Date.Now.Date
                ' A non-empty country code with no lookup record would make the Country_Name
                ' access throw, so both country codes must exist in the lookup lists.
                .ShipperCountryName = If(String.IsNullOrEmpty(.Shpr_Country), String.Empty, LookupListsService.GetByCountryCodeCountryRecord(.Shpr_Country).Country_Name)
                .ReceiverCountryName = If(String.IsNullOrEmpty(.Rcpt_Country), String.Empty, LookupListsService.GetByCountryCodeCountryRecord(.Rcpt_Country).Country_Name)
                .ProductGroupName = If(String.IsNullOrEmpty(.Product_Group), String.Empty, LookupListsService.GetByIDProductGroupRecord(.Product_Group).ProductGroupName)
                .ProductName = If(String.IsNullOrEmpty(.Product), String.Empty, LookupListsService.GetByProductCodeProductRecord(.Product).Product_Name)
                .Volume_Unit = If(.Weight_Unit.Trim.ToUpper = "KG", "cm", "in")
            End With

            ' Once a receiver phone and country are present, the phone is normalized. The first
            ' number the helper finds that is possible for the country is stored as the country
            ' code followed by the national number; code 1 and number 5550100 give 15550100.
            If Not String.IsNullOrEmpty(WaybillRecord.Rcpt_Phone1) _
                AndAlso Not String.IsNullOrEmpty(WaybillRecord.Rcpt_Country) Then

                Dim phoneNumberHelper As New PhoneNumberHelper
                Dim phoneNumbers As List(Of PhoneNumberModel) = phoneNumberHelper.FindNumbers(WaybillRecord.Rcpt_Phone1, WaybillRecord.Rcpt_Country)
                ' When no number is found, the text cut by RightSafe(25) is kept if IsNumeric
                ' accepts it; otherwise the phone is replaced by the country's calling code alone.
                If phoneNumbers.Count = 0 Then
                    Dim formattedPhoneNumber = WaybillRecord.Rcpt_Phone1.RightSafe(25)
                    If formattedPhoneNumber.IsNumeric Then
                        WaybillRecord.Rcpt_Phone1 = formattedPhoneNumber
                    Else
                        Dim countryCode As Integer = phoneNumberHelper.GetCountryCodeForRegion(WaybillRecord.Rcpt_Country)
                        WaybillRecord.Rcpt_Phone1 = countryCode.ToString
                    End If
                Else
                    For Each phoneNumber In phoneNumbers
                        If phoneNumberHelper.IsPossibleNumber(String.Concat(phoneNumber.CountryCode.ToString, phoneNumber.NationalNumber.ToString), WaybillRecord.Rcpt_Country) Then
                            WaybillRecord.Rcpt_Phone1 = String.Format("{0}{1}", phoneNumber.CountryCode.ToString, phoneNumber.NationalNumber.ToString)
                            Exit For
                        End If
                    Next
                End If
            End If

            ' New rows get their number here; existing rows keep theirs and are updated.
            If WaybillRecord.ID = 0 Then
                Dim _AccountRecord As AccountRecord = Nothing

                ' Check for AWBScheme Validity
                Dim AccountNumber As String = String.Empty

                ' For numbering, the account is the first non-empty of shipper, receiver and third
                ' party, which can differ from the paying account used in the validation above.
                If Not String.IsNullOrEmpty(WaybillRecord.Shpr_Acct_No) Then
                    AccountNumber = WaybillRecord.Shpr_Acct_No
                ElseIf Not String.IsNullOrEmpty(WaybillRecord.Rcpt_Acct_No) Then
                    AccountNumber = WaybillRecord.Rcpt_Acct_No
                ElseIf Not String.IsNullOrEmpty(WaybillRecord.ThirdParty_Acc_No) Then
                    AccountNumber = WaybillRecord.ThirdParty_Acc_No
                End If
                _AccountRecord = AccountService.GetByNumberAccountRecord(AccountNumber)

                If _AccountRecord Is Nothing Then
                    _FR.AddErrorCode(New ErrorCode("AccountNotFound"))
                    Return _FR
                Else
                    ' With manual entry, the typed number must fit the AWB scheme for the product
                    ' group and origin, must not already be stored, and, for prepaid accounts,
                    ' must fall inside the account's range.
                    If _AccountRecord.AllowManualAWBNumberEntry Then
                        Dim sAWBScheme As String = String.Empty
                        If Not SchemesService.IsAWBSchemeValid(WaybillRecord.Waybill_No, WaybillRecord.Product_Group, WaybillRecord.Origin_Code, "H", sAWBScheme) Then
                            _FR.AddErrorCode(New ErrorCode("InvalidAWBScheme"))
                            Return _FR
                        Else
                            ' The duplicate-number check runs on this DBMain's connection before
                            ' the insert.
                            Dim WaybillNoUseCount As Integer = DB.DB.SelectAll(Of WaybillRecord)("Waybill_No", WaybillRecord.Waybill_No).Count
                            If WaybillNoUseCount > 0 Then
                                _FR.AddErrorCode(New ErrorCode("ShipmentNumberExists"))
                                Return _FR
                            Else
                                Dim bHasRangeValidation As Boolean = False
                                Dim sProductGroup As String = WaybillRecord.Product_Group

                                ' Range validation applies when the account's range type for this
                                ' group is Prepaid. EXP reads RangeTypeEXP, and every other group
                                ' reads RangeTypeDOM.
                                If sProductGroup = "EXP" Then
                                    If _AccountRecord.RangeTypeEXP = RangeType.Prepaid Then
                                        bHasRangeValidation = True
                                    End If
                                Else
                                    If _AccountRecord.RangeTypeDOM = RangeType.Prepaid Then
                                        bHasRangeValidation = True
                                    End If
                                End If

                                If bHasRangeValidation Then
                                    Dim objAccountRangeRecord As AccountRangeRecord = AccountRangeService.GetAll(New SearchOptions With {.FilterOptions = {New FilterByOptions("AccountID", FilterByOptions.FilterOperatorOptions.EqualsTo, _AccountRecord.ID), New FilterByOptions("ProductGroup", FilterByOptions.FilterOperatorOptions.EqualsTo, WaybillRecord.Product_Group)}}, DB).FirstOrDefault

                                    ' With no range record for the account and group, no range
                                    ' check is made.
                                    If Not objAccountRangeRecord Is Nothing Then
                                        ' The last character is the check digit and is dropped
                                        ' before the range test. Number 123454 gives 12345, which
                                        ' must lie between FromWaybill and ToWaybill inclusive.
                                        Dim iValue As Long = CLng(WaybillRecord.Waybill_No.Substring(0, WaybillRecord.Waybill_No.Length - 1))

                                        If iValue < objAccountRangeRecord.FromWaybill OrElse iValue > objAccountRangeRecord.ToWaybill Then
                                            _FR.AddErrorCode(New ErrorCode("ShipmentNumberOutOfPrepaidStockRange"))
                                            Return _FR
                                        End If
                                    End If
                                End If

                                ' A manually entered number is stored with range type 0.
                                WaybillRecord.RangeType = 0
                            End If
                        End If
                    Else
                        ' Otherwise a number is drawn from the ranges, and a failure returns its
                        ' codes without inserting the record.
                        Dim RangeType As Integer = 0
                        Dim NewWaybillNumber As String = String.Empty
                        Dim _FR1 = GetWaybillNumber(_AccountRecord, WaybillRecord.Product_Group, DB, RangeType, NewWaybillNumber)

                        If _FR1.HasErrors Then
                            _FR.AddErrorCodes(_FR1.ErrorCodes)
                            Return _FR
                        End If
                        WaybillRecord.Waybill_No = NewWaybillNumber
                        WaybillRecord.RangeType = RangeType
                    End If
                End If

                ' Add for new rows and Update for existing ones. Everything after this point
                ' changes only the address book, the reference list or the in-memory record.
                DB.DB.Add(WaybillRecord)
            Else
                DB.DB.Update(WaybillRecord)
            End If

            ' Shipper reference texts are collected into a lookup list, and each distinct text is
            ' added only once.
            If Not String.IsNullOrEmpty(WaybillRecord.Shpr_Ref_No) Then
                Dim shipperReference As New ShipperReferenceRecord
                shipperReference.Text = WaybillRecord.Shpr_Ref_No
                If Not LookupListsService.ShipperReferenceExists(shipperReference) Then
                    LookupListsService.SaveShipperReferenceRecord(shipperReference)
                End If
            End If

            ' SaveShipper writes the waybill's shipper block to the address book. An existing
            ' entry is reused unless its account number differs, in which case a new entry is
            ' started. A contact whose ID is not found, or whose name differs ignoring case, gets
            ' a new contact added.
            If SaveShipper Then
                Dim NewShipper As Boolean = False
                Dim UpdateContact As Boolean = False
                Dim _AddressBookShipperRecord As New AddressBookRecord
                Dim _DepartmentContactRecords As List(Of DepartmentContactRecord) = Nothing

                If WaybillRecord.Shpr_ID <> 0 Then
                    _AddressBookShipperRecord = AddressBookService.GetByIDAddressBookRecord(WaybillRecord.Shpr_ID, _DepartmentContactRecords)
                    If _AddressBookShipperRecord.Shpr_Acct_No <> WaybillRecord.Shpr_Acct_No Then
                        ' the shipper changed account number, treat is as a new one
                        _AddressBookShipperRecord = AddressBookService.NewAddressBookRecord(_DepartmentContactRecords, Nothing)
                    End If
                    Dim ShprContactID = WaybillRecord.Shpr_ContactID
                    ' SingleOrDefault returns Nothing when no contact has the waybill's contact
                    ' ID, and that counts as a changed contact.
                    Dim _DepartmentContact As DepartmentContactRecord = _DepartmentContactRecords.Where(Function(o) o.ID = ShprContactID).SingleOrDefault
                    If _DepartmentContact Is Nothing Then
                        UpdateContact = True
                    Else
                        If Not String.Equals(_DepartmentContact.Dept_ContactName, WaybillRecord.Shpr_Name, StringComparison.CurrentCultureIgnoreCase) Then
                            UpdateContact = True
                        End If
                    End If
                Else
                    _AddressBookShipperRecord = AddressBookService.NewAddressBookRecord(_DepartmentContactRecords, Nothing)
                    NewShipper = True
                End If

                ' Address fields are overwritten from the waybill on every save with SaveShipper,
                ' for new and existing entries alike.
                _AddressBookShipperRecord.Address_Line_1 = WaybillRecord.Shpr_Addr1
                _AddressBookShipperRecord.City = WaybillRecord.Shpr_City
                _AddressBookShipperRecord.Company_Name = WaybillRecord.Shpr_Company
                _AddressBookShipperRecord.Country_Code = WaybillRecord.Shpr_Country
                _AddressBookShipperRecord.E_Mail = WaybillRecord.Shpr_Email
                _AddressBookShipperRecord.Fax_No = WaybillRecord.Shpr_Fax
                _AddressBookShipperRecord.Is_Shipper = True
                _AddressBookShipperRecord.Post_Code = WaybillRecord.Shpr_Zip
                _AddressBookShipperRecord.Shpr_Acct_No = WaybillRecord.Shpr_Acct_No
                _AddressBookShipperRecord.State = WaybillRecord.Shpr_State
                _AddressBookShipperRecord.Tel_No = WaybillRecord.Shpr_Phone1

                ' A brand-new entry gets the waybill's shipper as its contact, with the phone
                ' falling back from Phone2 to Phone1; Dept_Name is not set on this path.
                If NewShipper Then
                    ' create new contact
                    Dim DepartmentContactRecord As New DepartmentContactRecord
                    DepartmentContactRecord.Dept_ContactEmail = WaybillRecord.Shpr_Email
                    DepartmentContactRecord.Dept_ContactName = WaybillRecord.Shpr_Name
                    DepartmentContactRecord.Dept_ContactPhone = IIf(WaybillRecord.Shpr_Phone2 <> "", WaybillRecord.Shpr_Phone2, WaybillRecord.Shpr_Phone1)
                    _DepartmentContactRecords.Add(DepartmentContactRecord)
                ElseIf UpdateContact Then
                    ' add a new contact to the existing address book record
                    Dim DepartmentContactRecord As New DepartmentContactRecord
                    DepartmentContactRecord.Dept_Name = WaybillRecord.Shpr_Dept
                    DepartmentContactRecord.Dept_ContactEmail = WaybillRecord.Shpr_Email
                    DepartmentContactRecord.Dept_ContactName = WaybillRecord.Shpr_Name
                    DepartmentContactRecord.Dept_ContactPhone = WaybillRecord.Shpr_Phone1
                    _DepartmentContactRecords.Add(DepartmentContactRecord)
                End If

                AddressBookService.SaveAddressBookRecord(_AddressBookShipperRecord, _DepartmentContactRecords)
            End If

            ' SaveConsignee does the same for the receiver. Rcpt_LookupRef moves to the entry's
            ' Company_Ref and is cleared on the waybill after the row was written, so only the
            ' caller's object loses it.
            If SaveConsignee Then
                Dim _AddressBookConsigneeRecord As New AddressBookRecord
                Dim _DepartmentContactRecords As List(Of DepartmentContactRecord) = Nothing
                Dim NewRecipient As Boolean = False

                If WaybillRecord.Rcpt_ID <> 0 Then
                    _AddressBookConsigneeRecord = AddressBookService.GetByIDAddressBookRecord(WaybillRecord.Rcpt_ID, _DepartmentContactRecords)
                Else
                    NewRecipient = True
                    _AddressBookConsigneeRecord = AddressBookService.NewAddressBookRecord(_DepartmentContactRecords, Nothing)
                End If

                _AddressBookConsigneeRecord.Address_Line_1 = WaybillRecord.Rcpt_Addr1
                _AddressBookConsigneeRecord.City = WaybillRecord.Rcpt_City
                _AddressBookConsigneeRecord.Company_Name = WaybillRecord.Rcpt_Name
                _AddressBookConsigneeRecord.Country_Code = WaybillRecord.Rcpt_Country
                _AddressBookConsigneeRecord.E_Mail = WaybillRecord.Rcpt_Email
                _AddressBookConsigneeRecord.Fax_No = WaybillRecord.Rcpt_Fax
                _AddressBookConsigneeRecord.Is_Consignee = True
                _AddressBookConsigneeRecord.Post_Code = WaybillRecord.Rcpt_Zip
                _AddressBookConsigneeRecord.State = WaybillRecord.Rcpt_State
                ' The entry's phone prefers Phone1 and falls back to Phone2, while contact phones
                ' prefer Phone2.
                _AddressBookConsigneeRecord.Tel_No = IIf(WaybillRecord.Rcpt_Phone1 <> "", WaybillRecord.Rcpt_Phone1, WaybillRecord.Rcpt_Phone2)
                _AddressBookConsigneeRecord.Shpr_Acct_No = _AddressBookConsigneeRecord.Shpr_Acct_No
                _AddressBookConsigneeRecord.Company_Ref = WaybillRecord.Rcpt_LookupRef
                WaybillRecord.Rcpt_LookupRef = ""

                If Not NewRecipient Then
                    ' The contact with the waybill's contact ID is updated in place when its name
                    ' matches, ignoring case; a different name adds a new contact instead.
                    For Each Recipient In _DepartmentContactRecords
                        If Recipient.ID = WaybillRecord.Rcpt_ContactID Then
                            If Not String.Equals(Recipient.Dept_ContactName, WaybillRecord.Rcpt_Co_Dept, StringComparison.CurrentCultureIgnoreCase) Then
                                Dim NewRecipientDepartment = New DepartmentContactRecord
                                NewRecipientDepartment.Dept_ContactEmail = WaybillRecord.Rcpt_Email
                                NewRecipientDepartment.Dept_ContactName = WaybillRecord.Rcpt_Co_Dept
                                NewRecipientDepartment.Dept_ContactPhone = IIf(WaybillRecord.Rcpt_Phone2 <> "", WaybillRecord.Rcpt_Phone2, WaybillRecord.Rcpt_Phone1)
                                _DepartmentContactRecords.Add(NewRecipientDepartment)
                                Exit For
                            Else
                                Recipient.Dept_ContactEmail = WaybillRecord.Rcpt_Email
                                Recipient.Dept_ContactName = WaybillRecord.Rcpt_Co_Dept
                                Recipient.Dept_ContactPhone = IIf(WaybillRecord.Rcpt_Phone2 <> "", WaybillRecord.Rcpt_Phone2, WaybillRecord.Rcpt_Phone1)
                            End If
                        End If
                    Next
                Else
                    ' A new entry must come with exactly one contact, which Single enforces, and
                    ' that contact becomes the default.
                    _DepartmentContactRecords.Single.Dept_ContactEmail = WaybillRecord.Rcpt_Email
                    _DepartmentContactRecords.Single.Dept_ContactName = WaybillRecord.Rcpt_Co_Dept
                    _DepartmentContactRecords.Single.Dept_ContactPhone = IIf(WaybillRecord.Rcpt_Phone2 <> "", WaybillRecord.Rcpt_Phone2, WaybillRecord.Rcpt_Phone1)
                    _DepartmentContactRecords.Single.Dept_Default = True
                End If

                AddressBookService.SaveAddressBookRecord(_AddressBookConsigneeRecord, _DepartmentContactRecords)
            End If

            Return _FR

        End Function

        ''' <summary>
        ''' Opens its own DBMain without a transaction and passes every flag on to the overload
        ''' above.
        ''' </summary>
        Public Shared Function SaveWaybillRecord(ByRef WaybillRecord As WaybillRecord, Optional AllowErrorState As Boolean = False, Optional SaveShipper As Boolean = False, Optional SaveConsignee As Boolean = False, Optional IsRoadFreight As Boolean = False) As FunctionResponse

            Using DB = New DBMain(False)
                Return SaveWaybillRecord(DB, WaybillRecord, AllowErrorState, SaveShipper, SaveConsignee, IsRoadFreight)
            End Using

        End Function

        ''' <summary>
        ''' Every waybill not yet manifested: new ones and those ValidButPending (the ones 011
        ''' manifests from this list). This depends on the numeric order of WaybillStatus.
        ''' </summary>
        Public Shared Function GetAllPendingWaybillRecords() As List(Of WaybillRecord)
            Using _DBMain As New DBMain(False)
                Dim _SO As New SearchOptions
                _SO.FilterOptions.Add(New FilterByOptions("Shpt_Status", FilterByOptions.FilterOperatorOptions.LessThanOrEquals, WaybillStatus.ValidButPending))
                Return _DBMain.DB.SelectAll(Of WaybillRecord)(_SO)
            End Using
        End Function

        ''' <summary>
        ''' Returns manifested waybills shipped from the start of DateFrom up to, but not including,
        ''' 23:59:59 on DateTo. The bounds are made by formatting the short date and parsing it
        ''' back, which relies on the current culture reading its own short-date format.
        ''' </summary>
        Public Shared Function GetByDateRangeShippedWaybillRecords(DateFrom As Date, DateTo As Date) As List(Of WaybillRecord)
            Dim so As New SearchOptions

            Dim _DateFrom As DateTime = DateTime.Parse(String.Format("{0}{1}", DateFrom.ToShortDateString, " 00:00:00"))
            Dim _DateTo As DateTime = DateTime.Parse(String.Format("{0}{1}", DateTo.ToShortDateString, " 23:59:59"))
            so.FilterOptions.Add(New FilterByOptions("Ship_Date", FilterByOptions.FilterOperatorOptions.GreaterThanOrEquals, _DateFrom))
            so.FilterOptions.Add(New FilterByOptions("Ship_Date", FilterByOptions.FilterOperatorOptions.LessThan, _DateTo))
            so.FilterOptions.Add(New FilterByOptions("Shpt_Status", FilterByOptions.FilterOperatorOptions.EqualsTo, WaybillStatus.Manifested))
            Using DB = New DBMain()
                Return (DB.DB.SelectAll(Of WaybillRecord)(so))
            End Using
        End Function

        ''' <summary>
        ''' Deletes the manifested waybills in the same window as
        ''' GetByDateRangeShippedWaybillRecords.
        ''' </summary>
        Public Shared Function DeleteByDateRangeShippedWaybillRecords(DateFrom As Date, DateTo As Date) As List(Of WaybillRecord)
            Dim so As New SearchOptions

            Dim _DateFrom As DateTime = DateTime.Parse(String.Format("{0}{1}", DateFrom.ToShortDateString, " 00:00:00"))
            Dim _DateTo As DateTime = DateTime.Parse(String.Format("{0}{1}", DateTo.ToShortDateString, " 23:59:59"))
            so.FilterOptions.Add(New FilterByOptions("Ship_Date", FilterByOptions.FilterOperatorOptions.GreaterThanOrEquals, _DateFrom))
            so.FilterOptions.Add(New FilterByOptions("Ship_Date", FilterByOptions.FilterOperatorOptions.LessThan, _DateTo))
            so.FilterOptions.Add(New FilterByOptions("Shpt_Status", FilterByOptions.FilterOperatorOptions.EqualsTo, WaybillStatus.Manifested))
            Using DB = New DBMain()
                Dim _WaybillRecords As List(Of WaybillRecord)
                _WaybillRecords = DB.DB.SelectAll(Of WaybillRecord)(so)
                DB.DB.DeleteAll(_WaybillRecords)
                ' The return value is every manifested waybill still stored, not the deleted ones.
                Return (DB.DB.SelectAll(Of WaybillRecord)("Shpt_Status", WaybillStatus.Manifested))
            End Using
        End Function

        ''' <summary>
        ''' Volumetric weight is length × width × height ÷ WeightFactor × Pieces, rounded to two
        ''' places; for example 50 × 40 × 30 with factor 5000 and 2 pieces gives 24. When Unit
        ''' differs from the station unit, lengths are converted by 2.54 and the result by 2.20462,
        ''' in the direction set by whether the station unit is KG. Because the arithmetic is
        ''' Double, a zero factor does not throw.
        ''' </summary>
        Public Shared Function CalculateVolumeWeight(Length As Double, Width As Double, Height As Double, Pieces As Integer, Unit As String, WeightFactor As Integer) As Double
            Dim StationUnit As String = SettingsService.GetSettings.EntityDefaultWeightUnit
            Dim Weight As Double = 0
            ' The comparison ignores case, so kg and KG match.
            If Unit.ToUpper = StationUnit.ToUpper Then
                Weight = Length * Width * Height / WeightFactor * Pieces
            Else
                If StationUnit.ToUpper = "KG" Then
                    Dim centimetersLength As Double = Length * 2.54
                    Dim centimetersWidth As Double = Width * 2.54
                    Dim centimetersHeight As Double = Height * 2.54
                    Weight = centimetersLength * centimetersWidth * centimetersHeight / WeightFactor * Pieces * 2.20462
                Else
                    Dim inchLength As Double = Length / 2.54
                    Dim inchWidth As Double = Width / 2.54
                    Dim inchHeight As Double = Height / 2.54
                    Weight = inchLength * inchWidth * inchHeight / WeightFactor * Pieces / 2.20462
                End If
            End If
            Return Math.Round(Weight, 2)
        End Function

        ''' <summary>
        ''' Writes the result onto the item, using its own dimensions and piece count.
        ''' </summary>
        Public Shared Sub CalculateVolumeWeight(ByRef Item As ItemRecord, Unit As String, WeightFactor As Integer)
            Item.VolumetricWeight = CalculateVolumeWeight(Item.Length, Item.Width, Item.Height, Item.Pieces, Unit, WeightFactor)
        End Sub

        ''' <summary>
        ''' Fills a rate request from the waybill and, on success, stores the returned amount and
        ''' currency on it. With validation errors the price is reset to 0 with no currency.
        ''' </summary>
        Public Shared Function CalculateWaybillsRates(ByRef Waybill As WaybillRecord) As FunctionResponse
            Dim _FR As New FunctionResponse
            Dim _RateCalculateRecord As New RateCalculateRecord
            _RateCalculateRecord.Amount = 0
            _RateCalculateRecord.Currency = String.Empty

            ' Charge code: prepaid is PPC. Collect and third party are PPC for domestic and CCC or
            ' 3PC otherwise, and the account comes from the matching party. Other payment codes
            ' leave both unset.
            Select Case Waybill.Payment_method
                Case "P" ' Paying customer pays
                    _RateCalculateRecord.ChargeCode = "PPC"
                    _RateCalculateRecord.AccountNumber = Waybill.Shpr_Acct_No
                Case "C" ' Collect, receiver pays
                    If Waybill.Product_Group.ToUpper = "DOM" Then
                        _RateCalculateRecord.ChargeCode = "PPC"
                    Else
                        _RateCalculateRecord.ChargeCode = "CCC"
                    End If
                    _RateCalculateRecord.AccountNumber = Waybill.Rcpt_Acct_No
                Case "3" 'Third party
                    If Waybill.Product_Group.ToUpper = "DOM" Then
                        _RateCalculateRecord.ChargeCode = "PPC"
                    Else
                        _RateCalculateRecord.ChargeCode = "3PC"
                    End If
                    _RateCalculateRecord.AccountNumber = Waybill.ThirdParty_Acc_No
            End Select

            _RateCalculateRecord.DestCity = Waybill.Rcpt_City
            _RateCalculateRecord.DestCountryCode = Waybill.Rcpt_Country
            _RateCalculateRecord.DestEntity = Waybill.Dest_Code
            _RateCalculateRecord.DestState = Waybill.Rcpt_State
            _RateCalculateRecord.DestZipCode = Waybill.Rcpt_Zip
            _RateCalculateRecord.OriginCity = Waybill.Shpr_City
            _RateCalculateRecord.OriginCountry = Waybill.Shpr_Country
            _RateCalculateRecord.OriginEntity = Waybill.Origin_Code
            _RateCalculateRecord.OriginState = Waybill.Shpr_State
            _RateCalculateRecord.OriginZipCode = Waybill.Shpr_Zip
            _RateCalculateRecord.PickupDate = Date.Now
            _RateCalculateRecord.ProductGroup = Waybill.Product_Group
            _RateCalculateRecord.ProductType = Waybill.Product
            _RateCalculateRecord.UsedAccountRate = ""
            _RateCalculateRecord.Weight = Waybill.Chargeable_Weight
            _RateCalculateRecord.WeightUnit = Waybill.Weight_Unit
            _RateCalculateRecord.RegistrationEntity = SettingsService.GetSettings.Station_ID
            _RateCalculateRecord.Services = Waybill.Services
            _RateCalculateRecord.CODAmount = Waybill.COD_Value
            _RateCalculateRecord.CODCurrency = Waybill.COD_Currency
            ' CalculateRate can also throw when the server call fails, and that path leaves the
            ' waybill's price untouched.
            _FR = WaybillService.CalculateRate(_RateCalculateRecord)
            If _FR.HasErrors Then
                Waybill.Total_Price = 0
                Waybill.PriceCurrency = ""
            Else
                Waybill.Total_Price = _RateCalculateRecord.Amount
                Waybill.PriceCurrency = _RateCalculateRecord.Currency
            End If
            Return _FR
        End Function

        ''' <summary>
        ''' Resolves the destination for delivery and sends the request with its entity code to the
        ''' server. Address errors come back as error codes, but a failed server call throws an
        ''' Exception carrying the server's description, so callers must handle both.
        ''' </summary>
        Public Shared Function CalculateRate(ByRef RateCalculateRecord As RateCalculateRecord) As FunctionResponse
            Dim _FR As New FunctionResponse
            Dim Response As New Common.Contracts.CallResponse
            Dim _VS = New ValidationSession
            Dim AddressResolver = New AddressResolverData
            AddressResolver.City = RateCalculateRecord.DestCity
            AddressResolver.Country = RateCalculateRecord.DestCountryCode
            AddressResolver.ProductGroup = RateCalculateRecord.ProductGroup
            AddressResolver.ProductType = RateCalculateRecord.ProductType
            AddressResolver.ServiceType = "DLV"
            AddressResolver.State = RateCalculateRecord.DestState
            AddressResolver.ZipCode = RateCalculateRecord.DestZipCode
            ' The positional False fills the same IsShipper argument that SaveWaybillRecord passes
            ' by name for the receiver.
            _VS.ValidateAddress(AddressResolver, "Receiver", False)
            If Not _VS.HasErrors Then
                RateCalculateRecord.DestEntity = AddressResolver.EntityCode
                Using Client As New Proxy.Client
                    Response = Client.CalculateRateNew(SettingsService.GetClientInfo, RateCalculateRecord)
                End Using
                If Not Response.Result Then
                    Throw New Exception(Response.Description)
                End If
            Else
                _FR.AddErrorCodes(_VS.ErrorCodes)
            End If

            Return _FR

        End Function

        ''' <summary>
        ''' Asks the server for tracking results and copies the last status, location, time and
        ''' pieces onto each local waybill with a matching number, saving each with AllowErrorState.
        ''' A Nothing response returns the list as the client left it; a failed one throws with its
        ''' description.
        ''' </summary>
        Public Shared Function Track(TrackRequest As TrackRequestRecord) As List(Of TrackResponseRecord)
            Dim _TrackResponseRecords As New List(Of TrackResponseRecord)

            Using Client As New Proxy.Client

                Dim _Response = Client.TrackWaybill(SettingsService.GetClientInfo, TrackRequest, _TrackResponseRecords)

                If _Response IsNot Nothing Then
                    If _Response.Result Then
                        For Each _TrackResponseRecord In _TrackResponseRecords
                            Dim _WayBillRecord = New WaybillRecord
                            _WayBillRecord = GetByWaybillNumberWaybillRecord(_TrackResponseRecord.WaybillNo)

                            If _WayBillRecord IsNot Nothing Then
                                _WayBillRecord.Tracking_LastStatus = _TrackResponseRecord.ShipmentStatus
                                _WayBillRecord.Tracking_LastLocation = _TrackResponseRecord.UpdateLocation
                                _WayBillRecord.Tracking_LastActionDate = _TrackResponseRecord.UpdateDateTime
                                _WayBillRecord.Tracking_Pieces = _TrackResponseRecord.Pieces
                                ' Only a status of exactly Delivery sets Tracking_DeliveredTo.
                                If _TrackResponseRecord.ShipmentStatus = "Delivery" Then
                                    _WayBillRecord.Tracking_DeliveredTo = _TrackResponseRecord.ShipmentStatus
                                End If
                                ' The public save opens a new connection for each waybill, and
                                ' records that are not New skip validation there.
                                SaveWaybillRecord(_WayBillRecord, True)
                            End If
                        Next
                    Else
                        Throw New Exception(_Response.Description)
                    End If
                End If

            End Using

            Return _TrackResponseRecords

        End Function

#Region "Manifest"

        ''' <summary>
        ''' Inserts when ID is 0 and updates otherwise. ManifestWaybills reads the ID right after
        ''' this call to stamp each waybill.
        ''' </summary>
        Friend Shared Sub SaveManifestRecord(ByRef ManifestRecord As ManifestRecord, DB As DBMain)
            If ManifestRecord.ID <> 0 Then
                DB.DB.Update(ManifestRecord)
            Else
                DB.DB.Add(ManifestRecord)
            End If
        End Sub

        ''' <summary>
        ''' Builds a commercial invoice report with one data row per invoice item, each row
        ''' repeating the invoice header and the waybill's shipper and receiver details. With no
        ''' waybill given, it is reloaded by the invoice's WaybillID, and the template is chosen
        ''' from the waybill's destination and product group.
        ''' </summary>
        Public Shared Function GetCommInvoiceReport(CommercialInvoice As CommInvoiceRecord, CommercialInvoiceItems As List(Of CommInvoiceItemRecord), WaybillRecord As WaybillRecord) As DevExpress.XtraReports.UI.XtraReport
            Dim _CommercialInvoiceReportCollection As New List(Of CommercialInvoiceReport)

            If WaybillRecord Is Nothing Then
                WaybillRecord = GetByIDWaybillRecord(CommercialInvoice.WaybillID)
            End If

            Dim _XtraReport As XtraReport = ReportsService.GetReport(GetCommInvoiceReportName(WaybillRecord))
            For Each _CommercialInvoiceItems In CommercialInvoiceItems
                Dim _CommercialInvoiceReport As New CommercialInvoiceReport
                _CommercialInvoiceReport.ExportReason = CommercialInvoice.ExportReason
                _CommercialInvoiceReport.InvoiceCurrency = CommercialInvoice.Currency
                _CommercialInvoiceReport.InvoiceDate = CommercialInvoice.Date
                _CommercialInvoiceReport.InvoiceNo = CommercialInvoice.Number
                _CommercialInvoiceReport.ItemDescription = _CommercialInvoiceItems.Description

                ' Country names come from lookups, so each manufacturing, shipper and receiver
                ' country code must exist there.
                _CommercialInvoiceReport.ItemManCountry = LookupListsService.GetByCountryCodeCountryRecord(_CommercialInvoiceItems.ManufacturingCountry).Country_Name
                _CommercialInvoiceReport.ItemQuantity = _CommercialInvoiceItems.Quantity
                ' Unit price is rounded to four decimals, so 1.23456 becomes 1.2346.
                _CommercialInvoiceReport.ItemUnitPrice = Math.Round(CDbl(_CommercialInvoiceItems.UnitPrice), 4)
                _CommercialInvoiceReport.ItemUnitType = _CommercialInvoiceItems.UnitType
                _CommercialInvoiceReport.ItemHsCode = _CommercialInvoiceItems.HsCode
                _CommercialInvoiceReport.ItemReference = _CommercialInvoiceItems.Reference
                _CommercialInvoiceReport.WaybillNo = WaybillRecord.Waybill_No
                _CommercialInvoiceReport.ShipperName = WaybillRecord.Shpr_Company
                _CommercialInvoiceReport.ShipperAddress = WaybillRecord.Shpr_Addr1
                _CommercialInvoiceReport.ShipperCity = WaybillRecord.Shpr_City
                _CommercialInvoiceReport.ShipperCompany = WaybillRecord.Shpr_Company
                _CommercialInvoiceReport.ShipperCountry = LookupListsService.GetByCountryCodeCountryRecord(WaybillRecord.Shpr_Country).Country_Name
                _CommercialInvoiceReport.ShipperFax = WaybillRecord.Shpr_Fax
                ' ShipperName was set to the company above; this later assignment of Shpr_Name is
                ' the value the row keeps.
                _CommercialInvoiceReport.ShipperName = WaybillRecord.Shpr_Name
                _CommercialInvoiceReport.ShipperPhone = WaybillRecord.Shpr_Phone1
                _CommercialInvoiceReport.ShipperZipCode = WaybillRecord.Shpr_Zip
                _CommercialInvoiceReport.ReceiverAddress = WaybillRecord.Rcpt_Addr1
                _CommercialInvoiceReport.ReceiverCity = WaybillRecord.Rcpt_City
                _CommercialInvoiceReport.ReceiverCompany = WaybillRecord.Rcpt_Name
                _CommercialInvoiceReport.ReceiverCountry = LookupListsService.GetByCountryCodeCountryRecord(WaybillRecord.Rcpt_Country).Country_Name
                _CommercialInvoiceReport.ReceiverFax = WaybillRecord.Rcpt_Fax
                _CommercialInvoiceReport.ReceiverName = WaybillRecord.Rcpt_Co_Dept
                _CommercialInvoiceReport.ReceiverPhone1 = WaybillRecord.Rcpt_Phone1
                _CommercialInvoiceReport.ReceiverPhone2 = WaybillRecord.Rcpt_Phone2
                _CommercialInvoiceReport.ReceiverZipCode = WaybillRecord.Rcpt_Zip
                _CommercialInvoiceReport.ReceiverCountryName = WaybillRecord.ReceiverCountryName
                _CommercialInvoiceReport.Vat_EIN_TAX_ID = CommercialInvoice.TaxID
                _CommercialInvoiceReportCollection.Add(_CommercialInvoiceReport)
            Next

            _XtraReport.DataSource = _CommercialInvoiceReportCollection

            Return _XtraReport
        End Function

        Public Shared Function GetCommInvoiceReport(CommercialInvoice As CommInvoiceRecord, CommercialInvoiceItems As List(Of CommInvoiceItemRecord)) As DevExpress.XtraReports.UI.XtraReport
            Return GetCommInvoiceReport(CommercialInvoice, CommercialInvoiceItems, Nothing)
        End Function

        ''' <summary>
        ''' A TUN destination with a domestic product group selects a separate template; everything
        ''' else uses the standard one.
        ''' </summary>
        Private Shared Function GetCommInvoiceReportName(WaybillRecord As WaybillRecord) As String
            Dim Value As String = "CommercialInvoice"
            If WaybillRecord.Dest_Code = "TUN" AndAlso
               WaybillRecord.Product_Group = "DOM" Then
                Value = "CommercialInvoice_TUN_DOM"
            End If
            Return Value
        End Function


        ''' <summary>
        ''' One row per waybill, with no expansion by piece or copy, and the printed date set to
        ''' now.
        ''' </summary>
        Public Shared Function GetProductionReport(WaybillRecords As List(Of WaybillRecord)) As DevExpress.XtraReports.UI.XtraReport
            Dim _XtraReport As XtraReport = ReportsService.GetReport("ProductionReport")
            Dim _WaybillReportCollection As New List(Of WaybillReport)
            For Each _WaybillRecord In WaybillRecords
                Dim _WaybillReport As New WaybillReport
                With _WaybillReport
                    .ShipperAddressLine3 = _WaybillRecord.Rcpt_Addr3
                    .Cash = False
                    .ChargeableWeight = _WaybillRecord.Chargeable_Weight
                    .CODCurrency = _WaybillRecord.COD_Currency
                    .CODValue = _WaybillRecord.COD_Value
                    .CustomsCurrency = _WaybillRecord.Customs_Currency
                    .CustomsValue = _WaybillRecord.Customs_Value
                    .DescriptionOfGoods = _WaybillRecord.Description_Of_Goods
                    .DestinationCode = _WaybillRecord.Dest_Code
                    .NumberOfPieces = _WaybillRecord.No_of_Pieces
                    .OriginCode = _WaybillRecord.Origin_Code
                    .PaymentMethod = _WaybillRecord.Payment_method
                    .PrintedDate = Date.Now
                    .ProductGroup = _WaybillRecord.Product_Group
                    .ProductType = _WaybillRecord.Product
                    .RecipientAddressLine1 = _WaybillRecord.Rcpt_Addr1
                    .RecipientAddressLine2 = _WaybillRecord.Rcpt_Addr2
                    .RecipientAddressLine3 = _WaybillRecord.Rcpt_Addr3
                    .RecipientCity = _WaybillRecord.Rcpt_City
                    .RecipientCountry = _WaybillRecord.Rcpt_Country
                    .RecipientDepartment = _WaybillRecord.Rcpt_Co_Dept
                    .RecipientFax = _WaybillRecord.Rcpt_Fax
                    .RecipientName = _WaybillRecord.Rcpt_Name
                    .RecipientNumber = ""
                    .Recipientphone1 = _WaybillRecord.Rcpt_Phone1
                    .Recipientphone2 = _WaybillRecord.Rcpt_Phone2
                    .RecipientReference = _WaybillRecord.Rcpt_Ref
                    .RecipientState = _WaybillRecord.Rcpt_State
                    .RecipientZipCode = _WaybillRecord.Rcpt_Zip
                    .ShipmentChargeableWeight = _WaybillRecord.Chargeable_Weight
                    .ShipmentDate = _WaybillRecord.Ts
                    .ShipmentServices = _WaybillRecord.Services
                    .ShipmentWeight = _WaybillRecord.Shpt_Weight
                    .ShipmentWeightUnit = _WaybillRecord.Weight_Unit
                    .ShipperAccountNumber = _WaybillRecord.Shpr_Acct_No
                    .ShipperAddressLine1 = _WaybillRecord.Shpr_Addr1
                    .ShipperAddressLine2 = _WaybillRecord.Shpr_Addr2
                    .ShipperCity = _WaybillRecord.Shpr_City
                    .ShipperCompany = _WaybillRecord.Shpr_Company
                    .ShipperCountry = _WaybillRecord.Shpr_Country
                    .ShipperDepartment = _WaybillRecord.Shpr_Dept
                    .ShipperFax = _WaybillRecord.Shpr_Fax
                    .ShipperName = _WaybillRecord.Shpr_Name
                    .ShipperPhone = _WaybillRecord.Shpr_Phone1
                    .ShipperState = _WaybillRecord.Shpr_State
                    .ShipperZipCode = _WaybillRecord.Shpr_Zip
                    .WaybillReference = _WaybillRecord.Waybill_Ref
                    .WaybillNumber = _WaybillRecord.Waybill_No
                    .LastUpdate = IIf(_WaybillRecord.Tracking_LastStatus Is DBNull.Value, "", _WaybillRecord.Tracking_LastStatus)
                    .DeliveredOn = IIf(Not _WaybillRecord.Tracking_LastActionDate.HasValue, Nothing, _WaybillRecord.Tracking_LastActionDate)
                    .DeliveredTo = IIf(_WaybillRecord.Tracking_DeliveredTo Is DBNull.Value, "", _WaybillRecord.Tracking_DeliveredTo)
                    ' With an empty zip only the city is shown; otherwise zip and city are joined
                    ' by a space.
                    If _WaybillRecord.Shpr_Zip = String.Empty Then
                        .CityWithPostCode = _WaybillRecord.Shpr_City
                    Else
                        .CityWithPostCode = _WaybillRecord.Shpr_Zip & " " & _WaybillRecord.Shpr_City
                    End If

                End With
                _WaybillReportCollection.Add(_WaybillReport)
            Next
            _XtraReport.DataSource = _WaybillReportCollection
            Return _XtraReport
        End Function

        ''' <summary>
        ''' One row per piece, numbered with three digits: piece 7 gives 007, and piece 1234 would
        ''' give 234 because only the last three characters are kept. Zero pieces give an empty
        ''' report.
        ''' </summary>
        Public Shared Function GetItemReport(WaybillRecord As WaybillRecord) As DevExpress.XtraReports.UI.XtraReport
            Dim _XtraReport As XtraReport = ReportsService.GetReport(SettingsService.GetSettings.ItemForm)

            Dim _ItemReportCollection As New List(Of ItemReport)
            For counter As Integer = 1 To WaybillRecord.No_of_Pieces
                _ItemReportCollection.Add(New ItemReport With {
                                          .WaybillNumber = WaybillRecord.Waybill_No,
                                          .ItemNumber = Microsoft.VisualBasic.Right("000" & counter.ToString, 3)})
            Next
            _XtraReport.DataSource = _ItemReportCollection

            Return _XtraReport
        End Function

        ''' <summary>
        ''' Same per-piece numbering, restarting at 001 for each waybill.
        ''' </summary>
        Public Shared Function GetItemReport(WaybillRecords As List(Of WaybillRecord)) As DevExpress.XtraReports.UI.XtraReport
            Dim _XtraReport As XtraReport = ReportsService.GetReport(SettingsService.GetSettings.ItemForm)

            Dim _ItemReportCollection As New List(Of ItemReport)
            For Each _WaybillRecord In WaybillRecords
                For counter As Integer = 1 To _WaybillRecord.No_of_Pieces
                    _ItemReportCollection.Add(New ItemReport With {
                                              .WaybillNumber = _WaybillRecord.Waybill_No,
                                              .ItemNumber = Microsoft.VisualBasic.Right("000" & counter.ToString, 3)})
                Next
            Next
            _XtraReport.DataSource = _ItemReportCollection

            Return _XtraReport
        End Function

        ''' <summary>
        ''' Builds the piece-count watermark: large diagonal dark gray text at transparency 50,
        ''' drawn in front of the content.
        ''' </summary>
        Private Shared Function CreateTextWatermark(Text As String) As Watermark
            Dim _Watermark = New Watermark

            _Watermark.Text = Text
            _Watermark.TextDirection = DirectionMode.BackwardDiagonal
            _Watermark.Font = New System.Drawing.Font(_Watermark.Font.FontFamily, 95)
            _Watermark.ForeColor = System.Drawing.Color.FromName("DarkGray")
            _Watermark.TextTransparency = 50
            _Watermark.ShowBehind = False

            Return _Watermark

        End Function

        ''' <summary>
        ''' Wraps one waybill in a list and builds the report for it.
        ''' </summary>
        Public Shared Function GetWaybillReport(WaybillRecord As WaybillRecord) As DevExpress.XtraReports.UI.XtraReport
            Return GetWaybillReport(New List(Of WaybillRecord)({WaybillRecord}))
        End Function

        ''' <summary>
        ''' Renders labels for all waybills, builds the document and, when each piece has its own
        ''' label, stamps each piece's page with a piece/total watermark. The page arithmetic treats
        ''' each data row from GetWaybillReportDataSource as exactly one page.
        ''' </summary>
        Public Shared Function GetWaybillReport(WaybillRecords As List(Of WaybillRecord)) As DevExpress.XtraReports.UI.XtraReport
            Dim _XtraReport As XtraReport = ReportsService.GetReport(SettingsService.GetSettings.Waybill_Form)

            Dim _DrawWatermark As Boolean = False
            Dim _WaybillForm As String = SettingsService.GetSettings.Waybill_Form

            ' The three small label forms never get piece watermarks; every other form does.
            Select Case _WaybillForm
                Case "Label32", "Label33", "Label2x4"

                Case Else
                    _DrawWatermark = True
            End Select

            Dim _TaxID = String.Empty
            Dim _AccountRecord As AccountRecord

            Dim _WaybillReportCollection As List(Of WaybillReport)
            _WaybillReportCollection = Nothing

            ' Label4x6IntExport builds rows one waybill at a time, so each gets the tax ID of its
            ' own shipper account; other forms build all rows in one call with no tax ID.
            Select Case SettingsService.GetSettings.Waybill_Form
                Case "Label4x6IntExport"
                    _WaybillReportCollection = New List(Of WaybillReport)
                    For Each WR As WaybillRecord In WaybillRecords
                        _AccountRecord = AccountService.GetByNumberAccountRecord(WR.Shpr_Acct_No)
                        _TaxID = If(_AccountRecord IsNot Nothing, _AccountRecord.TaxID, String.Empty)
                        _WaybillReportCollection.AddRange(GetWaybillReportDataSource(New List(Of WaybillRecord)({WR}), _TaxID))
                    Next
                Case Else
                    _WaybillReportCollection = GetWaybillReportDataSource(WaybillRecords)
            End Select
            ' The printer falls back to the configured waybill printer when the template has none.
            ' In Visual Basic a Nothing string also equals "", so the first test alone already
            ' catches both cases.
            If _XtraReport.PrinterName = "" Or _XtraReport.PrinterName Is Nothing Then
                _XtraReport.PrinterName = SettingsService.GetSettings.Waybill_Printer
            End If

            _XtraReport.DataSource = _WaybillReportCollection
            ' CreateDocument must run before the Pages collection is read below.
            _XtraReport.CreateDocument()

            Dim _Settings = SettingsService.GetSettings
            Dim _ConsiderWatermarkPageNumberingOnTotal As Boolean = False
            ' Numbering on totals is used only when each piece has its own page, that is in Normal
            ' or Custom mode with item printing off.
            Select Case _Settings.PrintingMode
                Case PrintingMode.Fixed
                    _ConsiderWatermarkPageNumberingOnTotal = False
                Case PrintingMode.Normal, PrintingMode.Custom
                    _ConsiderWatermarkPageNumberingOnTotal = Not _Settings.EnableItemPrinting
            End Select

            ' A single page needs no numbering, so the loop runs only when there is more than one
            ' page.
            If _ConsiderWatermarkPageNumberingOnTotal _
                AndAlso _XtraReport.Pages.Count > 1 Then

                _XtraReport.DrawWatermark = _DrawWatermark
                Dim pageCounter As Integer = 0

                ' Example in Normal mode with one extra copy, on a form that draws watermarks:
                ' waybills of 3 and 1 pieces produce rows 1/3, 2/3, 3/3, extra, 1/1, extra. Pages
                ' 0 to 2 get 1/3 to 3/3, page 3 is skipped, page 4 gets 1/1 and page 5 is skipped.
                For n As Integer = 0 To WaybillRecords.Count - 1
                    Dim NoOfPieces As Integer = WaybillRecords(n).No_of_Pieces

                    ' printing watermark on current piece copies
                    For piece As Integer = 1 To NoOfPieces
                        Dim _XtraPage = _XtraReport.Pages(pageCounter)
                        If _DrawWatermark Then
                            _XtraPage.AssignWatermark(CreateTextWatermark(String.Format("{0}/{1}", piece, NoOfPieces)))
                        End If
                        pageCounter += 1
                    Next

                    Select Case _Settings.PrintingMode

                        Case PrintingMode.Normal
                            ' In IndividualItemForm the data source holds NoOfPieces rows plus the
                            ' extra copies, so this skip covers only the extra copies.
                            ' Changing the copy logic in one place requires the same change in the
                            ' other.
                            pageCounter += _Settings.Waybill_ExtraCopies

                        Case PrintingMode.Custom
                            ' Custom mode emitted Waybill_Copies + 1 sets of pieces plus the
                            ' extras. The first set is stamped above and the rest is skipped; for
                            ' example 1 copy and 2 pieces give 4 rows, with pages 0 and 1 stamped
                            ' and pages 2 and 3 skipped.
                            pageCounter += _Settings.Waybill_Copies * NoOfPieces + _Settings.Waybill_ExtraCopies

                    End Select

                Next
            End If

            Return _XtraReport

        End Function

        ''' <summary>
        ''' Single-record wrapper with no tax ID.
        ''' </summary>
        Private Shared Function GetWaybillReportDataSource(Waybill As WaybillRecord) As List(Of WaybillReport)
            Return GetWaybillReportDataSource(New List(Of WaybillRecord)({Waybill}))
        End Function

        ''' <summary>
        ''' Expands waybills into label rows by printing mode. Fixed prints Waybill_Copies rows per
        ''' waybill, each showing the total piece count. Normal prints one row, or one per piece
        ''' when item printing is off, followed by the extra copies. Custom repeats that piece block
        ''' Waybill_Copies + 1 times before the extra copies.
        ''' </summary>
        Private Shared Function GetWaybillReportDataSource(Waybills As List(Of WaybillRecord), Optional TaxID As String = "") As List(Of WaybillReport)
            Dim _SS = SettingsService.GetSettings
            Dim _WaybillReportCollection As New List(Of WaybillReport)

            For Each _WaybillRecord In Waybills

                Select Case _SS.PrintingMode

                    Case PrintingMode.Fixed

                        ' With Waybill_Copies 0, Fixed mode yields no rows for the waybill.
                        For c As Integer = 1 To _SS.Waybill_Copies
                            _WaybillReportCollection.Add(GetWaybillReportObject(_WaybillRecord, _WaybillRecord.No_of_Pieces, String.Empty, TaxID))
                        Next

                    Case PrintingMode.Normal

                        If _SS.EnableItemPrinting Then
                            _WaybillReportCollection.Add(GetWaybillReportObject(_WaybillRecord, _WaybillRecord.No_of_Pieces, String.Empty, TaxID))
                        Else
                            ' Each row carries its own piece number, for example 1, 2 and 3 for a
                            ' three-piece waybill.
                            For i As Integer = 1 To _WaybillRecord.No_of_Pieces
                                _WaybillReportCollection.Add(GetWaybillReportObject(_WaybillRecord, i, String.Empty, TaxID))
                            Next
                        End If

                        If _SS.Waybill_ExtraCopies > 0 Then
                            For i As Integer = 1 To _SS.Waybill_ExtraCopies
                                ' Extra copies show the total piece count and a footer such as
                                ' Extra Copy (1).
                                _WaybillReportCollection.Add(GetWaybillReportObject(_WaybillRecord, _WaybillRecord.No_of_Pieces, String.Format("Extra Copy ({0})", i.ToString), TaxID))
                            Next
                        End If

                    Case PrintingMode.Custom

                        ' The loop runs Waybill_Copies + 1 times, so a setting of 0 copies still
                        ' prints one set.
                        For c As Integer = 1 To _SS.Waybill_Copies + 1

                            If _SS.EnableItemPrinting Then
                                _WaybillReportCollection.Add(GetWaybillReportObject(_WaybillRecord, _WaybillRecord.No_of_Pieces, String.Empty, TaxID))
                            Else
                                For i As Integer = 1 To _WaybillRecord.No_of_Pieces
                                    _WaybillReportCollection.Add(GetWaybillReportObject(_WaybillRecord, i, String.Empty, TaxID))
                                Next
                            End If

                        Next

                        If _SS.Waybill_ExtraCopies > 0 Then
                            For i As Integer = 1 To _SS.Waybill_ExtraCopies
                                _WaybillReportCollection.Add(GetWaybillReportObject(_WaybillRecord, _WaybillRecord.No_of_Pieces, String.Format("Extra Copy ({0})", i.ToString), TaxID))
                            Next
                        End If

                End Select

            Next

            Return _WaybillReportCollection
        End Function

        ''' <summary>
        ''' Maps one waybill to a label row for the given piece and footer; AccountVAT goes into the
        ''' tax ID field.
        ''' </summary>
        Private Shared Function GetWaybillReportObject(WaybillRecord As WaybillRecord, CurrentPiece As Integer, FooterNote As String, Optional AccountVAT As String = "") As WaybillReport
            Dim _WaybillReport As New WaybillReport()
            Dim ss = SettingsService.GetSettings()
            Dim DummyStr As String = "**********"
            With _WaybillReport
                .ShipperAddressLine3 = WaybillRecord.Rcpt_Addr3
                .Cash = False
                .ChargeableWeight = WaybillRecord.Chargeable_Weight
                .CODCurrency = WaybillRecord.COD_Currency
                .CODValue = String.Format("{0:n2}", WaybillRecord.COD_Value)
                .CustomsCurrency = WaybillRecord.Customs_Currency
                .CustomsValue = Convert.ToString(WaybillRecord.Customs_Value)
                .DescriptionOfGoods = WaybillRecord.Description_Of_Goods
                .DestinationCode = WaybillRecord.Dest_Code
                .NumberOfPieces = WaybillRecord.No_of_Pieces
                .CurrentPiece = CurrentPiece
                .OriginCode = WaybillRecord.Origin_Code
                .PaymentMethod = WaybillRecord.Payment_method
                .PrintedDate = Date.Now
                .ProductGroup = WaybillRecord.Product_Group
                .ShortCode = WaybillRecord.ShortCode
                .ProductType = WaybillRecord.Product
                .RecipientAddressLine1 = WaybillRecord.Rcpt_Addr1
                .RecipientAddressLine2 = WaybillRecord.Rcpt_Addr2
                .RecipientAddressLine3 = WaybillRecord.Rcpt_Addr3
                .RecipientCity = WaybillRecord.Rcpt_City
                .RecipientCountry = WaybillRecord.Rcpt_Country
                .RecipientDepartment = WaybillRecord.Rcpt_Co_Dept
                .RecipientFax = WaybillRecord.Rcpt_Fax
                .RecipientName = WaybillRecord.Rcpt_Name
                .RecipientNumber = ""
                ' Receiver phones are replaced by asterisks unless the settings allow them on
                ' labels.
                .Recipientphone1 = If(ss.ShowReceiverPhonesOnLabels, WaybillRecord.Rcpt_Phone1, DummyStr)
                .Recipientphone2 = If(ss.ShowReceiverPhonesOnLabels, WaybillRecord.Rcpt_Phone2, DummyStr)
                .RecipientReference = WaybillRecord.Rcpt_Ref
                .RecipientState = WaybillRecord.Rcpt_State
                .RecipientZipCode = WaybillRecord.Rcpt_Zip
                .ShipmentChargeableWeight = WaybillRecord.Chargeable_Weight
                .ShipmentDate = WaybillRecord.Ts
                .ShipmentServices = WaybillRecord.Services
                .ShipmentWeight = WaybillRecord.Shpt_Weight
                .ShipmentWeightUnit = WaybillRecord.Weight_Unit
                ' The account printed is the shipper's, else the third party's, else empty.
                .ShipperAccountNumber = If(Not String.IsNullOrEmpty(WaybillRecord.Shpr_Acct_No), WaybillRecord.Shpr_Acct_No, If(Not String.IsNullOrEmpty(WaybillRecord.ThirdParty_Acc_No), WaybillRecord.ThirdParty_Acc_No, String.Empty))
                .ShipperAddressLine1 = WaybillRecord.Shpr_Addr1
                .ShipperAddressLine2 = WaybillRecord.Shpr_Addr2
                .ShipperCity = WaybillRecord.Shpr_City
                .ShipperCompany = WaybillRecord.Shpr_Company
                .ShipperCountry = WaybillRecord.Shpr_Country
                .ShipperDepartment = WaybillRecord.Shpr_Dept
                .ShipperFax = WaybillRecord.Shpr_Fax
                .ShipperName = WaybillRecord.Shpr_Name
                .ShipperPhone = WaybillRecord.Shpr_Phone1
                .ShipperState = WaybillRecord.Shpr_State
                .ShipperZipCode = WaybillRecord.Shpr_Zip
                .WaybillReference = WaybillRecord.Waybill_Ref
                .WaybillNumber = WaybillRecord.Waybill_No
                .ReceiverCountryName = WaybillRecord.ReceiverCountryName
                .ShipperCountryName = WaybillRecord.ShipperCountryName
                .ShipperReference = WaybillRecord.Shpr_Ref_No
                .LastUpdate = IIf(WaybillRecord.Tracking_LastStatus Is Nothing, "", WaybillRecord.Tracking_LastStatus)
                .DeliveredOn = IIf(WaybillRecord.Tracking_LastActionDate Is Nothing, Nothing, WaybillRecord.Tracking_LastActionDate)
                .DeliveredTo = IIf(WaybillRecord.Tracking_DeliveredTo Is Nothing, "", WaybillRecord.Tracking_DeliveredTo)
                .Remarks = WaybillRecord.Comments
                .TunisiaTaxID = AccountVAT
                If WaybillRecord.Shpr_Zip = String.Empty Then
                    .CityWithPostCode = WaybillRecord.Shpr_City
                Else
                    .CityWithPostCode = WaybillRecord.Shpr_Zip & " " & WaybillRecord.Shpr_City
                End If
                .OriginLocationCode = ""
                .DestinationLocationCode = ""
                .RecipientAccountNumber = WaybillRecord.Rcpt_Acct_No
                ' Payment_method must not be Nothing, because ToUpper is called on it; an unknown
                ' code leaves the text unset.
                Select Case WaybillRecord.Payment_method.ToUpper
                    Case "P"
                        .PaymentMethodText = "Prepaid (P)"
                    Case "C"
                        .PaymentMethodText = "Collect (C)"
                    Case "3"
                        .PaymentMethodText = "Thirdparty (3)"
                End Select

                .GoodsOrigin = String.Empty
                .FooterNote = FooterNote

                ' Prepaid ranges print a label text and numbers from PrintedOutside print an empty
                ' one; other range types leave the description unset.
                Select Case WaybillRecord.RangeType
                    Case RangeType.Prepaid
                        .RangeTypeDescription = "Prepaid"
                    Case RangeType.PrintedOutside
                        .RangeTypeDescription = ""
                End Select

                ' Export uses the export liability limit, and every other group uses the domestic
                ' one.
                .LimitationOfLiabilityValue = IIf(WaybillRecord.Product_Group = "EXP", ss.LimitationOfLiabilityEXP, ss.LimitationOfLiabilityDOM)
            End With
            Return _WaybillReport
        End Function

        ''' <summary>
        ''' Builds the manifest report for all waybills carrying this manifest ID. It returns
        ''' Nothing when there are none or when the configured template does not load.
        ''' </summary>
        Public Shared Function GetManifestReport(ManifestRecord As ManifestRecord) As DevExpress.XtraReports.UI.XtraReport

            Dim Report As XtraReport

            Dim _WaybillRecords As List(Of WaybillRecord) = SearchWaybillRecords(New SearchOptions With {
                .FilterOptions = {New FilterByOptions("Manifest_ID", FilterByOptions.FilterOperatorOptions.EqualsTo, ManifestRecord.ID)}})


            If _WaybillRecords Is Nothing OrElse _WaybillRecords.Count = 0 Then
                Report = Nothing
            Else
                Dim _WaybillReportCollection As New List(Of WaybillReport)
                For Each _WaybillRecord In _WaybillRecords
                    Dim _WaybillReport As New WaybillReport
                    With _WaybillReport
                        .ShipperAddressLine3 = _WaybillRecord.Rcpt_Addr3
                        .Cash = False
                        .ChargeableWeight = _WaybillRecord.Chargeable_Weight
                        .CODCurrency = _WaybillRecord.COD_Currency
                        .CODValue = _WaybillRecord.COD_Value
                        .CustomsCurrency = _WaybillRecord.Customs_Currency
                        .CustomsValue = _WaybillRecord.Customs_Value
                        .DescriptionOfGoods = _WaybillRecord.Description_Of_Goods
                        .DestinationCode = _WaybillRecord.Dest_Code
                        .NumberOfPieces = _WaybillRecord.No_of_Pieces
                        .OriginCode = _WaybillRecord.Origin_Code
                        .PaymentMethod = _WaybillRecord.Payment_method
                        .PrintedDate = Date.Now
                        .ProductGroup = _WaybillRecord.Product_Group
                        .ProductType = _WaybillRecord.Product
                        .RecipientAddressLine1 = _WaybillRecord.Rcpt_Addr1
                        .RecipientAddressLine2 = _WaybillRecord.Rcpt_Addr2
                        .RecipientAddressLine3 = _WaybillRecord.Rcpt_Addr3
                        .RecipientCity = _WaybillRecord.Rcpt_City
                        .RecipientCountry = _WaybillRecord.Rcpt_Country
                        .RecipientDepartment = _WaybillRecord.Rcpt_Co_Dept
                        .RecipientFax = _WaybillRecord.Rcpt_Fax
                        .RecipientName = _WaybillRecord.Rcpt_Name
                        .RecipientNumber = ""
                        .Recipientphone1 = _WaybillRecord.Rcpt_Phone1
                        .Recipientphone2 = _WaybillRecord.Rcpt_Phone2
                        .RecipientReference = _WaybillRecord.Rcpt_Ref
                        .RecipientState = _WaybillRecord.Rcpt_State
                        .RecipientZipCode = _WaybillRecord.Rcpt_Zip
                        .ShipmentChargeableWeight = _WaybillRecord.Chargeable_Weight
                        ' Ship_Date.Value needs a ship date on each waybill; both manifest methods
                        ' set one when stamping.
                        .ShipmentDate = _WaybillRecord.Ship_Date.Value
                        .ShipmentServices = _WaybillRecord.Services
                        .ShipmentWeight = _WaybillRecord.Shpt_Weight
                        .ShipmentWeightUnit = _WaybillRecord.Weight_Unit
                        .ShipperAccountNumber = _WaybillRecord.Shpr_Acct_No
                        .ShipperAddressLine1 = _WaybillRecord.Shpr_Addr1
                        .ShipperAddressLine2 = _WaybillRecord.Shpr_Addr2
                        .ShipperCity = _WaybillRecord.Shpr_City
                        .ShipperCompany = _WaybillRecord.Shpr_Company
                        .ShipperCountry = _WaybillRecord.Shpr_Country
                        .ShipperDepartment = _WaybillRecord.Shpr_Dept
                        .ShipperFax = _WaybillRecord.Shpr_Fax
                        .ShipperName = _WaybillRecord.Shpr_Name
                        .ShipperPhone = _WaybillRecord.Shpr_Phone1
                        .ShipperState = _WaybillRecord.Shpr_State
                        .ShipperZipCode = _WaybillRecord.Shpr_Zip
                        .WaybillReference = _WaybillRecord.Waybill_Ref
                        .WaybillNumber = _WaybillRecord.Waybill_No
                        .ManifestID = _WaybillRecord.Manifest_ID
                        .ShipperReference = _WaybillRecord.Shpr_Ref_No
                        .ReceiverCountryName = _WaybillRecord.ReceiverCountryName
                        .ManifestTS = ManifestRecord.TS
                        .ShipperTaxID = _WaybillRecord.ShipperTaxID
                    End With
                    _WaybillReportCollection.Add(_WaybillReport)
                Next

                ' The template name comes from settings, and the printer is set only when the
                ' template loads.
                Report = ReportsService.GetReport(SettingsService.GetSettings.Manifest_Form)

                If Report IsNot Nothing Then
                    Report.DataSource = _WaybillReportCollection
                    Report.PrinterName = SettingsService.GetSettings.Manifest_Printer
                End If

            End If

            Return Report

        End Function

        ''' <summary>
        ''' Builds manifest rows for any list of waybills. Unlike the overload that takes a manifest
        ''' record, it sets no printer.
        ''' </summary>
        Public Shared Function GetManifestReport(WaybillRecords As List(Of WaybillRecord)) As DevExpress.XtraReports.UI.XtraReport
            Dim _WaybillReportCollection As New List(Of WaybillReport)
            For Each _WaybillRecord In WaybillRecords
                Dim _WaybillReport As New WaybillReport
                With _WaybillReport
                    .ShipperAddressLine3 = _WaybillRecord.Rcpt_Addr3
                    .Cash = False
                    .ChargeableWeight = _WaybillRecord.Chargeable_Weight
                    .CODCurrency = _WaybillRecord.COD_Currency
                    .CODValue = _WaybillRecord.COD_Value
                    .CustomsCurrency = _WaybillRecord.Customs_Currency
                    .CustomsValue = _WaybillRecord.Customs_Value
                    .DescriptionOfGoods = _WaybillRecord.Description_Of_Goods
                    .DestinationCode = _WaybillRecord.Dest_Code
                    .NumberOfPieces = _WaybillRecord.No_of_Pieces
                    .OriginCode = _WaybillRecord.Origin_Code
                    .PaymentMethod = _WaybillRecord.Payment_method
                    .PrintedDate = Date.Now
                    .ProductGroup = _WaybillRecord.Product_Group
                    .ProductType = _WaybillRecord.Product
                    .RecipientAddressLine1 = _WaybillRecord.Rcpt_Addr1
                    .RecipientAddressLine2 = _WaybillRecord.Rcpt_Addr2
                    .RecipientAddressLine3 = _WaybillRecord.Rcpt_Addr3
                    .RecipientCity = _WaybillRecord.Rcpt_City
                    .RecipientCountry = _WaybillRecord.Rcpt_Country
                    .RecipientDepartment = _WaybillRecord.Rcpt_Co_Dept
                    .RecipientFax = _WaybillRecord.Rcpt_Fax
                    .RecipientName = _WaybillRecord.Rcpt_Name
                    .RecipientNumber = ""
                    .Recipientphone1 = _WaybillRecord.Rcpt_Phone1
                    .Recipientphone2 = _WaybillRecord.Rcpt_Phone2
                    .RecipientReference = _WaybillRecord.Rcpt_Ref
                    .RecipientState = _WaybillRecord.Rcpt_State
                    .RecipientZipCode = _WaybillRecord.Rcpt_Zip
                    .ShipmentChargeableWeight = _WaybillRecord.Chargeable_Weight
                    .ShipmentDate = _WaybillRecord.Ship_Date
                    .ShipmentServices = _WaybillRecord.Services
                    .ShipmentWeight = _WaybillRecord.Shpt_Weight
                    .ShipmentWeightUnit = _WaybillRecord.Weight_Unit
                    .ShipperAccountNumber = _WaybillRecord.Shpr_Acct_No
                    .ShipperAddressLine1 = _WaybillRecord.Shpr_Addr1
                    .ShipperAddressLine2 = _WaybillRecord.Shpr_Addr2
                    .ShipperCity = _WaybillRecord.Shpr_City
                    .ShipperCompany = _WaybillRecord.Shpr_Company
                    .ShipperCountry = _WaybillRecord.Shpr_Country
                    .ShipperDepartment = _WaybillRecord.Shpr_Dept
                    .ShipperFax = _WaybillRecord.Shpr_Fax
                    .ShipperName = _WaybillRecord.Shpr_Name
                    .ShipperPhone = _WaybillRecord.Shpr_Phone1
                    .ShipperState = _WaybillRecord.Shpr_State
                    .ShipperZipCode = _WaybillRecord.Shpr_Zip
                    .WaybillReference = _WaybillRecord.Waybill_Ref
                    .WaybillNumber = _WaybillRecord.Waybill_No
                    .ManifestID = _WaybillRecord.Manifest_ID
                    .ShipperReference = _WaybillRecord.Shpr_Ref_No
                    .ReceiverCountryName = _WaybillRecord.ReceiverCountryName
                    ' A non-zero Manifest_ID converts to True, so only manifested waybills look up
                    ' their manifest's time stamp, with one query per waybill.
                    If _WaybillRecord.Manifest_ID Then
                        .ManifestTS = GetByIDManifestRecord(_WaybillRecord.Manifest_ID).TS
                    End If

                End With
                _WaybillReportCollection.Add(_WaybillReport)
            Next

            Dim _XtraReport As XtraReport = ReportsService.GetReport(SettingsService.GetSettings.Manifest_Form)

            If _XtraReport IsNot Nothing Then
                _XtraReport.DataSource = _WaybillReportCollection
            End If

            Return _XtraReport
        End Function

#End Region


        ''' <summary>
        ''' Creates and saves a waybill addressed to an address book entry, using the default
        ''' shipper and choosing domestic or export by comparing countries. The result is the save
        ''' response, so validation errors come back as codes and nothing is stored.
        ''' </summary>
        Public Shared Function ShipToAddress(AddressBookRecord As AddressBookFlatRecord) As FunctionResponse

            Dim SS As SystemSettingRecord = SettingsService.GetSettings()
            ' Batch True gives the default shipper regardless of KeepLastShipper.
            Dim _WaybillRecord = NewWaybillRecord(True)
            With _WaybillRecord
                .Rcpt_Addr1 = AddressBookRecord.Address
                .Rcpt_City = AddressBookRecord.City
                .Rcpt_Co_Dept = AddressBookRecord.ContactName
                .Rcpt_Country = AddressBookRecord.Country
                .Rcpt_Email = AddressBookRecord.Email
                .Rcpt_Fax = AddressBookRecord.Fax
                .Rcpt_ID = AddressBookRecord.ID
                .Rcpt_Name = AddressBookRecord.CompanyName
                .Rcpt_Phone1 = AddressBookRecord.Telephone
                .Rcpt_Phone2 = AddressBookRecord.ContactPhone
                .Rcpt_Ref = AddressBookRecord.Reference
                .Rcpt_State = AddressBookRecord.State
                .Rcpt_Zip = AddressBookRecord.PostCode

                ' This comparison is exact and case-sensitive, unlike the one in BuildWaybill,
                ' which ignores case.
                If .Shpr_Country = .Rcpt_Country Then
                    .Product_Group = "DOM"
                    Dim _ProductRecords As List(Of ProductRecord)
                    _ProductRecords = LookupListsService.GetAllProductRecords
                    ' The default product is used only when it exists in the product list;
                    ' otherwise the first product of the group is taken, and a group with no
                    ' products makes First throw.
                    If _ProductRecords.Exists(Function(o) o.Product_Code = SS.Def_Dom_Product) Then
                        .Product = SS.Def_Dom_Product
                    Else
                        .Product = _ProductRecords.Where(Function(o) o.ProductGroup_Code = "DOM").First.Product_Code
                    End If
                Else
                    .Product_Group = "EXP"
                    Dim _ProductRecords As List(Of ProductRecord)
                    _ProductRecords = LookupListsService.GetAllProductRecords
                    If _ProductRecords.Exists(Function(o) o.Product_Code = SS.Def_Exp_Product) Then
                        .Product = SS.Def_Exp_Product
                    Else
                        .Product = _ProductRecords.Where(Function(o) o.ProductGroup_Code = "EXP").First.Product_Code
                    End If
                End If

            End With
            Return SaveWaybillRecord(_WaybillRecord)

        End Function

        ''' <summary>
        ''' Parses a DIM document: each Item element yields one ItemRecord from its P, L, W, H, GW
        ''' and VW children.
        ''' </summary>
        Public Shared Function ConvertDimensionsXmlToItems(DimensionsXML As String) As List(Of ItemRecord)
            Dim ResultSession As New List(Of ItemRecord)
            Dim Document As New XmlDocument
            Document.LoadXml(DimensionsXML)
            ' //Item matches Item elements at any depth in the document.
            Dim XmlNodeList As XmlNodeList = Document.DocumentElement.SelectNodes("//Item")
            For Each XmlNode As XmlNode In XmlNodeList
                Dim ItemDocument As New XmlDocument
                ' Each item is reloaded as its own document so that the // queries below see only
                ' that item; on the original document they would always find the first item's
                ' values.
                ItemDocument.LoadXml(XmlNode.OuterXml)
                Dim Item As New ItemRecord
                ' A missing child makes SelectSingleNode return Nothing and InnerText throw. The
                ' text values are converted to the item's property types when assigned.
                Item.Pieces = ItemDocument.SelectSingleNode("//P").InnerText.Trim
                Item.Length = ItemDocument.SelectSingleNode("//L").InnerText.Trim
                Item.Width = ItemDocument.SelectSingleNode("//W").InnerText.Trim
                Item.Height = ItemDocument.SelectSingleNode("//H").InnerText.Trim
                Item.GrossWeight = ItemDocument.SelectSingleNode("//GW").InnerText.Trim
                Item.VolumetricWeight = ItemDocument.SelectSingleNode("//VW").InnerText.Trim
                ResultSession.Add(Item)
            Next
            Return ResultSession
        End Function

        ''' <summary>
        ''' Writes items in the form ConvertDimensionsXmlToItems reads, adding WU and CW, which that
        ''' reader ignores. WU is CM for a KG weight unit and IN otherwise.
        ''' </summary>
        Public Shared Function ConvertItemsToDimensionsXml(Items As List(Of ItemRecord), WeightUnit As String) As String
            Dim SizeUnit As String = If(WeightUnit.Trim.ToUpper = "KG", "CM", "IN")
            Dim Element = New XElement(XName.Get("DIM"))
            Element.Add((From _Item In Items
                         Select
                             New XElement(XName.Get("Item"),
                             New XElement(XName.Get("P"), _Item.Pieces),
                             New XElement(XName.Get("L"), _Item.Length),
                             New XElement(XName.Get("W"), _Item.Width),
                             New XElement(XName.Get("H"), _Item.Height),
                             New XElement(XName.Get("WU"), SizeUnit),
                             New XElement(XName.Get("GW"), _Item.GrossWeight),
                             New XElement(XName.Get("VW"), _Item.VolumetricWeight),
                             New XElement(XName.Get("CW"), _Item.ChargeableWeight))))
            Return Element.ToString
        End Function

        ''' <summary>
        ''' Each total is the sum over all items, so an empty list gives zeros.
        ''' </summary>
        Public Shared Function CalculateItemsTotals(Items As List(Of ItemRecord)) As ItemsTotalsRecord
            Dim _ItemsTotalsRecord As New ItemsTotalsRecord

            With _ItemsTotalsRecord
                .TotalGrossWeight = Items.Sum(Function(Record) Record.GrossWeight)
                .TotalPieces = Items.Sum(Function(Record) Record.Pieces)
                .TotalVolume = Items.Sum(Function(Record) Record.Volume)
                .TotalVolumetricWeight = Items.Sum(Function(Record) Record.VolumetricWeight)
                .TotalChargeableWeight = Items.Sum(Function(Record) Record.ChargeableWeight)
            End With

            Return _ItemsTotalsRecord
        End Function

        ''' <summary>
        ''' Returns every waybill number of a product group with its last character, the check
        ''' digit, removed; 123454 becomes 12345.
        ''' </summary>
        Public Shared Function GetWaybillsNumbers(ProductGroup As String) As List(Of String)
            Dim _Result As New List(Of String)
            Using DB As New DBMain
                Dim _WaybillRecords As List(Of WaybillRecord) = DB.DB.SelectAll(Of WaybillRecord)("Product_Group", ProductGroup)
                If _WaybillRecords IsNot Nothing AndAlso _WaybillRecords.Count > 0 Then
                    _Result = (From _WaybillRecord In _WaybillRecords
                               Select _WaybillRecord.Waybill_No.Substring(0, _WaybillRecord.Waybill_No.Length - 1)).ToList
                End If
            End Using
            Return _Result
        End Function

        ''' <summary>
        ''' Draws the next waybill number for an account and product group, advancing and saving the
        ''' range counter through DB and returning the number and range type through the ByRef
        ''' arguments. The number is the counter value followed by its remainder mod 7: counter
        ''' 12345 gives 12345 mod 7 = 4 and number 123454. Running out of stock returns an error
        ''' code and leaves both ByRef arguments untouched. A group other than EXP or DOM returns no
        ''' error, with an empty number and range type 0.
        ''' </summary>
        Private Shared Function GetWaybillNumber(Account As AccountRecord, ProductGroup As String, DB As DBMain, ByRef RangeType As Integer, ByRef WaybillNumber As String) As FunctionResponse
            Dim _FR = New FunctionResponse
            Dim NewWaybill As String = String.Empty
            Dim TypeOfRange As Integer = 0
            Dim LastValue As Long = 0

            Select Case ProductGroup
                Case "EXP"
                    ' A RangeTypeEXP of Stock takes the number from the account's own range and sets
                    ' range type 1. Any other value takes it from the general range for the
                    ' product group and sets range type 2.
                    If Account.RangeTypeEXP = Enums.RangeTypeOptions.Stock Then
                        ' prepaid
                        Dim _AccountRangeRecord As AccountRangeRecord = AccountRangeService.GetOne(Account.ID, ProductGroup, 1, True, DB)
                        ' No prepaid range record for the account means no stock.
                        If _AccountRangeRecord Is Nothing Then
                            _FR.AddErrorCode(New ErrorCode("NoStockAvailable"))
                            Return _FR
                        Else
                            ' A counter past ToWaybill means the range is used up. With ToWaybill
                            ' 200, counter value 200 is still issued, and the next call, at 201,
                            ' is refused.
                            If _AccountRangeRecord.CurrentWaybill > _AccountRangeRecord.ToWaybill Then
                                _FR.AddErrorCode(New ErrorCode("NoStockAvailable"))
                                Return _FR
                            Else
                                LastValue = _AccountRangeRecord.CurrentWaybill
                                ' The counter is saved already advanced, so the next call issues
                                ' the following value.
                                _AccountRangeRecord.CurrentWaybill += 1
                                _AccountRangeRecord.LastUsed = Date.Now
                                AccountRangeService.Save(_AccountRangeRecord, DB)
                                NewWaybill = LastValue.ToString & (LastValue Mod 7).ToString 'Verification digit
                                TypeOfRange = Enums.RangeType.Prepaid
                            End If
                        End If
                    Else
                        'routine
                        Dim _WaybillRangeRecord As WaybillRangeRecord
                        ' The first available general range for the group is used.
                        _WaybillRangeRecord = WaybillRangeService.GetByProductAvailableWaybillRangeRecord(ProductGroup, DB).FirstOrDefault
                        If _WaybillRangeRecord IsNot Nothing Then
                            LastValue = _WaybillRangeRecord.CurrentWaybill
                            _WaybillRangeRecord.CurrentWaybill += 1
                            _WaybillRangeRecord.LastUsed = Date.Now
                            WaybillRangeService.SaveWaybillRange(_WaybillRangeRecord, DB)
                            NewWaybill = LastValue.ToString & (LastValue Mod 7).ToString 'Verification digit
                            TypeOfRange = Enums.RangeType.Account
                        Else
                            _FR.AddErrorCode(New ErrorCode("NoStockAvailable"))
                            Return _FR
                        End If
                    End If
                Case "DOM"
                    If Account.RangeTypeDOM = Enums.RangeTypeOptions.Stock Then
                        ' prepaid
                        Dim _AccountRangeRecord As AccountRangeRecord = AccountRangeService.GetOne(Account.ID, ProductGroup, 1, True, DB)
                        ' Domestic prepaid reports NoPrepaidStockAvailable when no range record
                        ' exists and NoStockAvailable when the range is used up.
                        If _AccountRangeRecord Is Nothing Then
                            _FR.AddErrorCode(New ErrorCode("NoPrepaidStockAvailable"))
                            Return _FR
                        Else
                            If _AccountRangeRecord.CurrentWaybill > _AccountRangeRecord.ToWaybill Then
                                _FR.AddErrorCode(New ErrorCode("NoStockAvailable"))
                                Return _FR
                            Else
                                LastValue = _AccountRangeRecord.CurrentWaybill
                                _AccountRangeRecord.CurrentWaybill += 1
                                _AccountRangeRecord.LastUsed = Date.Now
                                AccountRangeService.Save(_AccountRangeRecord, DB)
                                NewWaybill = LastValue.ToString & (LastValue Mod 7).ToString 'Verification digit
                                TypeOfRange = Enums.RangeType.Prepaid
                            End If
                        End If

                    Else
                        'routine
                        Dim _WaybillRangeRecord As WaybillRangeRecord
                        _WaybillRangeRecord = WaybillRangeService.GetByProductAvailableWaybillRangeRecord(ProductGroup, DB).FirstOrDefault
                        If _WaybillRangeRecord IsNot Nothing Then
                            LastValue = _WaybillRangeRecord.CurrentWaybill
                            _WaybillRangeRecord.CurrentWaybill += 1
                            _WaybillRangeRecord.LastUsed = Date.Now
                            WaybillRangeService.SaveWaybillRange(_WaybillRangeRecord, DB)
                            NewWaybill = LastValue.ToString & (LastValue Mod 7).ToString 'Verification digit
                            TypeOfRange = Enums.RangeType.Account
                        Else
                            _FR.AddErrorCode(New ErrorCode("NoStockAvailable"))
                            Return _FR
                        End If
                    End If
            End Select
            RangeType = TypeOfRange
            WaybillNumber = NewWaybill
            Return _FR
        End Function

        ''' <summary>
        ''' Returns the configured shield minimum and maximum for EXP or DOM; any other group gets 0
        ''' and 0.
        ''' </summary>
        Private Shared Function GetShieldMinMaxAmounts(ProductGroup As String) As Tuple(Of Single, Single)

            Dim ShieldMinValue As Single = 0
            Dim ShieldMaxValue As Single = 0
            Dim ss As SystemSettingRecord = SettingsService.GetSettings()

            Select Case ProductGroup
                Case "EXP"
                    ShieldMinValue = ss.ShieldExpMinValue
                    ShieldMaxValue = ss.ShieldExpMaxValue

                Case "DOM"
                    ShieldMinValue = ss.ShieldDomMinValue
                    ShieldMaxValue = ss.ShieldDomMaxValue
            End Select

            Return Tuple.Create(ShieldMinValue, ShieldMaxValue)

        End Function

    End Class
End Namespace
