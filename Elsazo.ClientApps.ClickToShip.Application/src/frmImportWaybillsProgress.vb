' Imports the rows of a DataTable as waybills on a background worker, one row at a time. Each row
' is filled onto a clone of a template waybill by reflection, using the field definitions, and it
' may also fill one commercial invoice item. The row is then checked, given defaults and saved
' through the service layer. When the WayBillItems setting is on, rows that share a shipper
' reference are merged into one saved waybill whose invoice gathers one item per row. Every row
' adds one ImportResultRecord and reports progress, and the UI thread then adds the row's view to
' the main shipment grid.
Imports System.Text.RegularExpressions
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports System.Reflection
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports System.Transactions
Imports Elsazo.ClientApps.ClickToShip.Application.PresentationEntities
Imports DevExpress.XtraGrid.Views.Base

''' <summary>
''' Progress form; the constructor has to set the data before the base worker runs DoWork, and
''' callers read the results through the two properties once it completes.
''' </summary>
Public Class frmImportWaybillsProgress
    Inherits frmBaseProgress

#Region " Member Variables "

    ''' <summary>
    ''' Source rows; the constructor reads its row count, so it must not be Nothing.
    ''' </summary>
    Private _DataTable As DataTable = Nothing
    ''' <summary>
    ''' Replaced inside DoWork by the subset without commercial invoice fields, so later reads see
    ''' only the waybill-level definitions.
    ''' </summary>
    Private _ImportFieldDefinitionExtendedRecords As List(Of ImportFieldDefinitionExtendedRecord) = Nothing
    ''' <summary>
    ''' Copied onto every waybill's ImportBatchName before it is saved.
    ''' </summary>
    Private _BatchName As String = String.Empty
    ''' <summary>
    ''' Holds one entry per processed row in row order, failures included, each with a 1-based
    ''' RowNumber.
    ''' </summary>
    Private _ImportResultRecords As List(Of ImportResultRecord) = Nothing
    ''' <summary>
    ''' Collects only the waybills whose validation error mentions an invalid city name and for
    ''' which no city correction was found.
    ''' </summary>
    Private _Waybills As List(Of WaybillRecord) = Nothing

#End Region

#Region " Public Properties "

  ''' <summary>
  ''' Waybills saved with an invalid city name that the correction lookup could not fix.
  ''' </summary>
  Public ReadOnly Property Waybills      
      Get
        Return Me._Waybills
      End Get
    End Property

    ''' <summary>
    ''' Per-row outcomes, complete only after the worker has finished.
    ''' </summary>
    Public ReadOnly Property ImportResultRecords() As List(Of ImportResultRecord)
      Get
        Return Me._ImportResultRecords
      End Get
    End Property

#End Region

#Region " Constructor / Destructors "

    ''' <summary>
    ''' ParentForm goes to the base progress form; the remaining arguments are stored for DoWork.
    ''' </summary>
    Public Sub New(ByVal ParentForm As Form, ByVal DataTable As DataTable, ByVal ImportFieldDefinitionExtendedRecords As List(Of ImportFieldDefinitionExtendedRecord), ByVal BatchName As String)
        MyBase.New(ParentForm)

        'This call is required by the Windows Form Designer
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me._DataTable = DataTable
        Me._ImportFieldDefinitionExtendedRecords = ImportFieldDefinitionExtendedRecords
        Me._BatchName = BatchName
        Me._ImportResultRecords = New List(Of ImportResultRecord)
        Me._Waybills = New List(Of WaybillRecord)
        ' The bar gets one step per row because ReportProgress runs in a Finally for every row;
        ' for example, 40 rows give a maximum of 40 and 40 PerformStep calls.
        MyBase.pbMain.Maximum = Me._DataTable.Rows.Count
        MyBase.pbMain.Step = 1
    End Sub

#End Region

#Region " Background Worker "

#Region " DoWork "

    ''' <summary>
    ''' Runs on the worker thread. Each row is parsed, given defaults, saved and recorded, and its
    ''' view (or Nothing) is passed to ProgressChanged.
    ''' </summary>
    Protected Overrides Sub backgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        MyBase.backgroundWorker_DoWork(sender, e)
        Dim presentationWaybill As WaybillRecordView = Nothing
        Dim uniqueWaybills As New Dictionary(Of String, WaybillRecord)
        Dim waybillItems As New Dictionary(Of String, List(Of CommInvoiceItemRecord))
				' Splits the definitions so that invoice columns fill only the item and never the
				' waybill.
				Dim commInvDefs As List(Of ImportFieldDefinitionExtendedRecord) = Me._ImportFieldDefinitionExtendedRecords.FindAll(Function(o) o.FieldCategoryID = CInt(ImportFieldCategory.CommercialInvoice))
        Me._ImportFieldDefinitionExtendedRecords = Me._ImportFieldDefinitionExtendedRecords.FindAll(Function(o) o.FieldCategoryID <> CInt(ImportFieldCategory.CommercialInvoice))
				
				Try
					Dim RowNumber As Integer = 0
					' Settings and the template waybill are fetched once for the whole import
					' rather than once per row.
					Dim Settings As SystemSettingRecord = SettingsService.GetSettings()
					Dim placeHolderWayRecord As WaybillRecord = WaybillService.NewWaybillRecord(True)
					
					For Each Row As DataRow In Me._DataTable.Rows
							presentationWaybill = Nothing
							Dim errMessages As New System.Text.StringBuilder
							MyBase._ProgressStatement = String.Format(Me._ProgressText, (RowNumber + 1).ToString)
							Dim importResultRecord As New ImportResultRecord()
							' A deep clone gives every row the same defaults, so values from one
							' row cannot leak into the next.
							Dim placeHolderWay As WaybillRecord = placeHolderWayRecord.DeepClone()
							Dim placeHolderCommInvoiceItem As New CommInvoiceItemRecord()

							Try
								'add piece/part level info
								Me.ParseDataRow(placeHolderWay, Me._ImportFieldDefinitionExtendedRecords, Row, errMessages)
								'end add

								If (Settings.ImportWayBillItems) Then
										Me.ParseDataRow(placeHolderCommInvoiceItem, commInvDefs, Row, errMessages)
								End If
								
								' Missing required fields build text such as "Name, City, "; Trim
								' and TrimEnd(",") turn it into "Name, City". Continue For still
								' runs the Finally, so the failed row is recorded and reported
								' with no view.
								If (Not String.IsNullOrEmpty(errMessages.ToString)) Then
										importResultRecord.ErrorDescription = ResourcesHelper.GetErrorMessage(New ErrorCode("NoValuesAssignedForColumns", errMessages.ToString.Trim.TrimEnd(","c)))
										importResultRecord.Result = [Lib].Enums.OperationResultEnum.Failure
										Continue For
								End If

								Dim rcptCountry As New CountryRecord
								' When no country was supplied, rcptCountry stays the newly
								' constructed record, so the Else branch below is reached only
								' when ResolveCountry returns Nothing.
								If (placeHolderWay.Rcpt_Country IsNot Nothing) Then
										rcptCountry = AddressService.ResolveCountry(placeHolderWay.Rcpt_Country)
								End If

								If (rcptCountry IsNot Nothing) Then
									placeHolderWay.Rcpt_Country = rcptCountry.ID

										' Short code rules for countries that enable it: an empty
										' code fails the row only when the country enforces it; a
										' supplied code must pass IsValidShortCodeFormat and is
										' stored trimmed and uppercased; in every other case it is
										' cleared.
										If rcptCountry.ShortCodeEnabled Then
											Dim shortCode As String = If(String.IsNullOrEmpty(placeHolderWay.ShortCode), String.Empty, placeHolderWay.ShortCode.Trim().ToUpper())

											'ShortCode is required and null or empty? - block immediately
											If rcptCountry.ShortCodeEnforced AndAlso String.IsNullOrEmpty(shortCode) Then
													importResultRecord.ErrorDescription = ResourcesHelper.ShortCodeRequiredMessage
													importResultRecord.Result = [Lib].Enums.OperationResultEnum.Failure
													Continue For
											End If

											If Not String.IsNullOrEmpty(shortCode) Then
													'ShortCode is NOT null or empty - validate the format.
													If Not IsValidShortCodeFormat(shortCode) Then
															importResultRecord.ErrorDescription = ResourcesHelper.ShortCodeFormatInvalidMessage
															importResultRecord.Result = [Lib].Enums.OperationResultEnum.Failure
															Continue For
													End If
													placeHolderWay.ShortCode = shortCode
											Else
													placeHolderWay.ShortCode = String.Empty
											End If
										Else
												placeHolderWay.ShortCode = String.Empty
										End If
								Else
										'no country, set it to empty
										placeHolderWay.Rcpt_Country = ""
										placeHolderWay.ShortCode = String.Empty
								End If

								' Proper case turns "NEW YORK" or "new york" into "New York"
								' before the save.
								placeHolderWay.Rcpt_City = StrConv(placeHolderWay.Rcpt_City, vbProperCase)

								'#3157
								If placeHolderWay.Chargeable_Weight = 0 Then
										placeHolderWay.Chargeable_Weight = Settings.Default_Wgt.Value	'value is defaulted generally, but if the value is dirty in the database Nothing might be returned.
								End If

								If (placeHolderWay.Weight_Unit = "") Then
									placeHolderWay.Weight_Unit = Settings.Default_Unit
								End If

								' This comes after the chargeable weight default on purpose: when
								' both weights are 0 and the default weight is 0.5, both end up as
								' 0.5.
								If placeHolderWay.Shpt_Weight = 0 Then
									placeHolderWay.Shpt_Weight = placeHolderWay.Chargeable_Weight
								End If

								If (placeHolderWay.No_of_Pieces = 0) Then
										placeHolderWay.No_of_Pieces = 1
								End If

								' A shipper country equal to the recipient country, ignoring case,
								' makes the shipment domestic; any other pair, a missing shipper
								' country included, makes it export. Each group takes its own
								' default product.
								If placeHolderWay.Rcpt_Country.Equals(placeHolderWay.Shpr_Country, StringComparison.InvariantCultureIgnoreCase) Then
									placeHolderWay.Product_Group = "DOM"
									If String.IsNullOrEmpty(placeHolderWay.Product) Then
										placeHolderWay.Product = Settings.Def_Dom_Product
									End If

									' A positive COD value adds the CODS service only when the
									' lookup knows CODS for this group. For example, "ins" becomes
									' "INS,CODS", Nothing becomes "CODS", and a list that already
									' contains CODS is only uppercased.
									If placeHolderWay.COD_Value > 0 Then
											If LookupListsService.GetByServiceCodeServiceRecord("CODS", "DOM") IsNot Nothing Then
													If placeHolderWay.Services IsNot Nothing Then
															placeHolderWay.Services = placeHolderWay.Services.ToUpper()
															If Not placeHolderWay.Services.ToUpper.Trim.Contains("CODS") Then
																	placeHolderWay.Services &= ",CODS"
															End If
													Else
															placeHolderWay.Services = "CODS"
													End If
											End If
									End If

								Else
									placeHolderWay.Product_Group = "EXP"
									If String.IsNullOrEmpty(placeHolderWay.Product) Then
										placeHolderWay.Product = Settings.Def_Exp_Product
									End If
									If placeHolderWay.COD_Value > 0 Then
											If LookupListsService.GetByServiceCodeServiceRecord("CODS", "EXP") IsNot Nothing Then
													If placeHolderWay.Services IsNot Nothing Then
															placeHolderWay.Services = placeHolderWay.Services.ToUpper()
															If Not placeHolderWay.Services.ToUpper.Trim.Contains("CODS") Then
																	placeHolderWay.Services &= ",CODS"
															End If
													Else
															placeHolderWay.Services = "CODS"
													End If
											End If
									End If
								End If

								placeHolderWay.ImportBatchName = Me._BatchName
								' The shipper account number taken from the row chooses the
								' account. Its IOSS fills Shipper_IOSS only when the row left that
								' field blank.
								Dim account As AccountRecord = AccountService.GetByNumberAccountRecord(placeHolderWay.Shpr_Acct_No)
								placeHolderWay.Shipper_IOSS = If(Not String.IsNullOrWhiteSpace(account.IOSS) AndAlso String.IsNullOrWhiteSpace(placeHolderWay.Shipper_IOSS), account.IOSS, placeHolderWay.Shipper_IOSS)
								' The payment method puts the account number in exactly one slot:
								' "3" for third party (also copying entity and country), "P" for
								' shipper and "C" for recipient. Any other value leaves the parsed
								' account fields as they are.
								Select Case placeHolderWay.Payment_method
										Case "3"
												'move shipper account
												placeHolderWay.AccountEntity = account.Entity
												placeHolderWay.Account_CountryCode = account.CountryCode
												placeHolderWay.Shpr_Acct_No = String.Empty
												placeHolderWay.Rcpt_Acct_No = String.Empty
												placeHolderWay.ThirdParty_Acc_No = account.Number
										Case "P"
												'assign to shipper account
												placeHolderWay.AccountEntity = String.Empty
												placeHolderWay.Account_CountryCode = String.Empty
												placeHolderWay.Shpr_Acct_No = account.Number
												placeHolderWay.Rcpt_Acct_No = String.Empty
												placeHolderWay.ThirdParty_Acc_No = String.Empty
										Case "C"
												'assign to receipient account
												placeHolderWay.AccountEntity = String.Empty
												placeHolderWay.Account_CountryCode = String.Empty
												placeHolderWay.Shpr_Acct_No = String.Empty
												placeHolderWay.Rcpt_Acct_No = account.Number
												placeHolderWay.ThirdParty_Acc_No = String.Empty
								End Select

								If Not String.IsNullOrEmpty(placeHolderWay.ExporterType) Then
										' Normalises the casing to the lookup's own spelling; a
										' value with no match becomes Nothing.
										placeHolderWay.ExporterType = LookupListsService.GetExporterTypeValues.FirstOrDefault(Function(ExporterType As String) String.Equals(ExporterType, placeHolderWay.ExporterType, StringComparison.InvariantCultureIgnoreCase))
								End If

								If (Settings.ImportWayBillItems) Then

										If placeHolderCommInvoiceItem IsNot Nothing Then
												Dim commInvoiceRecord As CommInvoiceRecord = Nothing
												Dim commInvoiceItems As List(Of CommInvoiceItemRecord) = Nothing

												Dim refNumber As String = placeHolderWay.Shpr_Ref_No
												' The first row with a given shipper reference saves
												' the waybill and its default invoice. Later rows
												' swap in that stored waybill, so their own
												' waybill-level values are dropped and only their
												' item is kept.
												If uniqueWaybills.ContainsKey(refNumber) Then
														placeHolderWay = uniqueWaybills(refNumber)
												Else
														WaybillService.SaveWaybillRecord(placeHolderWay, True, False, False, False)
														'Create and save Default Commercial Invoice and retrieve the current InvoiceRecord and Items
														CommercialInvoiceService.SaveDefaultCommercialInvoice(placeHolderWay)
												End If
												' For a reference already seen, the code relies on
												' this call supplying the existing items through
												' commInvoiceItems, and the new item is then
												' appended to them.
												commInvoiceRecord = CommercialInvoiceService.GetByWaybillIDCommInvoiceRecord(placeHolderWay.ID, commInvoiceItems)

												If Not uniqueWaybills.ContainsKey(refNumber) Then
														' For the first row of a reference the list starts
														' empty, so the first save carries only this row's
														' item.
														commInvoiceItems = New List(Of CommInvoiceItemRecord)
														uniqueWaybills.Add(refNumber, placeHolderWay)
												End If

												' Item fallbacks: the goods description stands in
												' for a blank unit type, the shipper country for a
												' blank manufacturing country (resolved to its ID),
												' and an empty string for a missing HS code.
												placeHolderCommInvoiceItem.UnitType = If(String.IsNullOrWhiteSpace(placeHolderCommInvoiceItem.UnitType), placeHolderWay.Description_Of_Goods, placeHolderCommInvoiceItem.UnitType)
												placeHolderCommInvoiceItem.ManufacturingCountry = AddressService.ResolveCountry(If(String.IsNullOrWhiteSpace(placeHolderCommInvoiceItem.ManufacturingCountry), placeHolderWay.Shpr_Country, placeHolderCommInvoiceItem.ManufacturingCountry)).ID
												placeHolderCommInvoiceItem.HsCode = If(placeHolderCommInvoiceItem.HsCode Is Nothing, String.Empty, placeHolderCommInvoiceItem.HsCode)
												placeHolderCommInvoiceItem.Reference = String.Empty

												commInvoiceItems.Add(placeHolderCommInvoiceItem)
												CommercialInvoiceService.SaveCommInvoiceRecord(commInvoiceRecord, commInvoiceItems)
										End If
								Else
									' Without item import, each row is saved as its own waybill.
									WaybillService.SaveWaybillRecord(placeHolderWay, True, False, False, False)
								End If

								If Not String.IsNullOrEmpty(placeHolderWay.Validation_Error) Then
										' Both spellings of the invalid city message start a
										' lookup by country and city. A correction found is
										' applied and the waybill is saved again; otherwise the
										' waybill is kept in _Waybills.
										If placeHolderWay.Validation_Error.Trim.ToUpper.Contains("INVALID CITY NAME") OrElse placeHolderWay.Validation_Error.Trim.ToUpper.Contains("INVALIDCITYNAME") Then
												'validate if there are no exceptions
												Dim correction As CityCorrection = CityCorrectionService.GetOne(placeHolderWay.Rcpt_Country, placeHolderWay.Rcpt_City)
												If correction IsNot Nothing Then
														placeHolderWay.Rcpt_City = correction.ValidCityName
														WaybillService.SaveWaybillRecord(placeHolderWay, True, False, False, False)
												Else
														Me._Waybills.Add(placeHolderWay)
												End If
										End If
								End If

								' Validation text that contains "!!" is treated as encoded error
								' codes and translated into messages; any other text is used as it
								' stands.
								If Not String.IsNullOrEmpty(placeHolderWay.Validation_Error) AndAlso placeHolderWay.Validation_Error.Contains("!!") Then
										importResultRecord.ErrorDescription = ResourcesHelper.GetErrorMessages(ValidationSession.ToErrorCodes(placeHolderWay.Validation_Error))
								Else
										importResultRecord.ErrorDescription = placeHolderWay.Validation_Error
								End If

								' A waybill that passed validation is ValidButPending; one saved with
								' validation issues stays New.
								importResultRecord.Result = If(placeHolderWay.Shpt_Status = [Lib].Enums.WaybillStatus.ValidButPending, [Lib].Enums.OperationResultEnum.Success, [Lib].Enums.OperationResultEnum.Warning)
								' A view is built only when the whole row succeeds, so failed rows
								' report Nothing and add nothing to the grid.
								presentationWaybill = Helpers.ConvertToWaybillRecordView(placeHolderWay)

							Catch ex As Exception
									' An exception in one row fails only that row, and the loop
									' goes on to the next.
									importResultRecord.ErrorDescription = ex.Message
									importResultRecord.Result = [Lib].Enums.OperationResultEnum.Failure
							Finally
									' Counting here covers Continue For and exceptions alike,
									' which keeps RowNumber 1-based and in step with the rows.
									RowNumber += 1
									importResultRecord.RowNumber = RowNumber
									Me._ImportResultRecords.Add(importResultRecord)
									' The percentage is always 0; the bar moves through
									' PerformStep in ProgressChanged instead.
									Me.bgMain.ReportProgress(0, presentationWaybill)
							End Try
					Next
				Catch ex As Exception
						' Reached only for failures outside the per-row handler, such as the
						' settings fetch. The exception is stored in e.Result rather than
						' rethrown, and any remaining rows are not processed.
						e.Result = ex
				End Try
    End Sub

    ''' <summary>
    ''' Fills ContainerObject's properties from one row, converting each value by the target
    ''' property's type. Required fields with no value are appended to Errors rather than thrown.
    ''' Special mapper definitions run afterwards, so they can overwrite what the generic pass set.
    ''' </summary>
    Private Sub ParseDataRow(Of T)(ByRef ContainerObject As T, ByVal ImportFieldDefinitions As List(Of ImportFieldDefinitionExtendedRecord), ByVal DataRow As DataRow, ByRef Errors As System.Text.StringBuilder)

        Dim ContainerObjectType As Type = ContainerObject.GetType

        'see if we have any special data mapper fields; these are used first
		Dim SpecialMapFields As List(Of ImportFieldDefinitionExtendedRecord) = ImportFieldDefinitions.FindAll(Function(o) o.HasSpecialDataMappingLogic)

					For Each ImportFieldDef As ImportFieldDefinitionExtendedRecord In ImportFieldDefinitions

							Try
									Dim FieldValue As Object = Nothing
									' "(none)" means no source column is mapped, and the
									' user-supplied value (possibly Nothing) is used in its place.
									If ImportFieldDef.SrcFldName = "(none)" Then
										'10/11/2021 - added this next part to handle double mapping.
										If ImportFieldDef.UserSuppliedValue IsNot Nothing Then
											FieldValue = ImportFieldDef.UserSuppliedValue
										Else
											FieldValue = Nothing
										End If
									Else
											' Reading a column name the table does not contain
											' throws, and the row fails through the rethrow below.
											FieldValue = DataRow(ImportFieldDef.SrcFldName)
									End If

									' Nothing and DBNull both count as a missing value.
									If FieldValue IsNot Nothing AndAlso Not IsDBNull(FieldValue) Then

											Select Case ContainerObjectType.GetProperty(ImportFieldDef.FieldName).PropertyType()

													Case GetType(Single)
												' A blank value becomes 0; otherwise CSng converts
												' the text, for example "2.5" becomes 2.5.
												ContainerObjectType.GetProperty(ImportFieldDef.FieldName).SetValue(ContainerObject, CSng(If(Trim(FieldValue) = "", "0", FieldValue)), Nothing)
													Case GetType(String)
															' Strings are trimmed, and a blank result leaves the
															' template's existing value in place.
															Dim stringBuffer As String = FieldValue
															stringBuffer = stringBuffer.Trim
															If Not String.IsNullOrEmpty(stringBuffer) Then
															ContainerObjectType.GetProperty(ImportFieldDef.FieldName).SetValue(ContainerObject, stringBuffer, Nothing)
															End If
													Case GetType(Integer)
												' A blank value becomes 0; CInt rounds half to even,
												' so "2.5" gives 2 and "3.5" gives 4.
												ContainerObjectType.GetProperty(ImportFieldDef.FieldName).SetValue(ContainerObject, CInt(If(Trim(FieldValue) = "", "0", FieldValue)), Nothing)

													Case GetType(Boolean)
															' F, False, N and No (ignoring case) give False, and
															' T, True, Y and Yes give True. Blank and anything
															' else, "1" included, also give False.
															Dim booleanBuffer As String = FieldValue.ToString.Trim

															If String.IsNullOrEmpty(booleanBuffer) OrElse String.IsNullOrWhiteSpace(booleanBuffer) Then
																	ContainerObjectType.GetProperty(ImportFieldDef.FieldName).SetValue(ContainerObject, False, Nothing)
															ElseIf String.Equals(booleanBuffer, "F", StringComparison.InvariantCultureIgnoreCase) OrElse _
																	String.Equals(booleanBuffer, CStr(False), StringComparison.InvariantCultureIgnoreCase) OrElse _
																	String.Equals(booleanBuffer, "N", StringComparison.InvariantCultureIgnoreCase) OrElse _
																	String.Equals(booleanBuffer, "No", StringComparison.InvariantCultureIgnoreCase) Then
                                                                    ContainerObjectType.GetProperty(ImportFieldDef.FieldName).SetValue(ContainerObject, False, Nothing)
                                                            ElseIf String.Equals(booleanBuffer, "T", StringComparison.InvariantCultureIgnoreCase) OrElse _
                                                                String.Equals(booleanBuffer, CStr(True), StringComparison.InvariantCultureIgnoreCase) OrElse _
                                                                String.Equals(booleanBuffer, "Y", StringComparison.InvariantCultureIgnoreCase) OrElse _
                                                                String.Equals(booleanBuffer, "Yes", StringComparison.InvariantCultureIgnoreCase) Then
                                                                ContainerObjectType.GetProperty(ImportFieldDef.FieldName).SetValue(ContainerObject, True, Nothing)
                                                            Else
                                                                ContainerObjectType.GetProperty(ImportFieldDef.FieldName).SetValue(ContainerObject, False, Nothing)
                                                            End If

                                                    Case Else
                                                        ' Other property types get the raw cell value, so
                                                        ' the column's type has to match the property's
                                                        ' type.
                                                        ContainerObjectType.GetProperty(ImportFieldDef.FieldName).SetValue(ContainerObject, FieldValue, Nothing)
                                            End Select
                                    Else
                                        If ImportFieldDef.Required Then
                                            ' Each missing required field adds "DisplayName, ",
                                            ' and DoWork trims the trailing comma.
                                            Errors.Append(String.Concat(ImportFieldDef.DisplayName, ", "))
                                        End If
                                    End If
                            Catch
                                ' Rethrows unchanged, so DoWork's per-row handler records the
                                ' message.
                                Throw
                            End Try

							Next


        'were there any special data mapper fields, if so, lets use them
        If SpecialMapFields IsNot Nothing AndAlso SpecialMapFields.Count > 0 Then

            For Each ImportFieldDef As ImportFieldDefinitionExtendedRecord In SpecialMapFields
                ' A definition with neither a mapped column nor a user-supplied value is skipped.
                If ImportFieldDef.SrcFldName <> "(none)" OrElse Not String.IsNullOrEmpty(ImportFieldDef.UserSuppliedValue) Then

                    ' The mapper is created from the class name stored on the definition, once per
                    ' definition and row.
                    Dim SpecialFieldMapper As IImportFieldMapper = ImportingService.LoadImportFieldMapper(ImportFieldDef.DataMapperClassName)

                    SpecialFieldMapper.Map(New ImportFieldMapperInput(ImportFieldDef.DisplayName, ImportFieldDef.SrcFldName, ImportFieldDef.UserSuppliedValue), DataRow, ContainerObject)

                End If
            Next
        End If

    End Sub

#End Region

#Region " ProgressChanged "

    ''' <summary>
    ''' Runs on the UI thread once per reported row; it advances the bar one step and adds the row's
    ''' view, if there is one, to the main form's grid.
    ''' </summary>
    Protected Overrides Sub backgroundWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)

        MyBase.backgroundWorker_ProgressChanged(sender, e)
        MyBase.pbMain.PerformStep()

        ' The first call finds no list, so it creates one and binds it; later rows are appended to
        ' that same list.
        Dim CurrentImportedWaybills As List(Of WaybillRecordView) = CType(frmMain.grdvShipmentEntry.DataSource, List(Of WaybillRecordView))

        If CurrentImportedWaybills Is Nothing Then
            CurrentImportedWaybills = New List(Of WaybillRecordView)
            frmMain.grdvShipmentEntry.GridControl.DataSource = CurrentImportedWaybills
        End If

        ' Rows that failed report Nothing, so the bar still advances but no grid row is added.
        If e.UserState IsNot Nothing Then
            CurrentImportedWaybills.Add(CType(e.UserState, WaybillRecordView))
        End If

        ' A plain List raises no change notifications, so the grid has to be refreshed after each
        ' append.
        frmMain.grdvShipmentEntry.RefreshData()

    End Sub

#End Region

#Region " RunWorkerCompleted "

    ''' <summary>
    ''' Only delegates to the base form; callers read ImportResultRecords and Waybills once this has
    ''' run.
    ''' </summary>
    Protected Overrides Sub backgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

        MyBase.backgroundWorker_RunWorkerCompleted(sender, e)

    End Sub

#End Region

#End Region

#Region " Utility Functions "

    ''' <summary>
    ''' Empty input passes. Otherwise the trimmed code must be exactly 8 letters or digits:
    ''' "AB12CD34" passes, while "AB12-D34" and "AB12CD3" fail. DoWork passes the code already
    ''' uppercased.
    ''' </summary>
    Private Function IsValidShortCodeFormat(shortCode As String) As Boolean
        If String.IsNullOrEmpty(shortCode) Then Return True

        Dim trimmedCode = shortCode.Trim()

        ' Must be exactly 8 characters
        If trimmedCode.Length <> 8 Then Return False

        ' Must be alphanumeric only (A-Z, 0-9)
        If Not Regex.IsMatch(trimmedCode, "^[A-Z0-9]{8}$", RegexOptions.IgnoreCase) Then Return False

        Return True
    End Function

#End Region


End Class
