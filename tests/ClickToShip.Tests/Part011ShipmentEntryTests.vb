''' <summary>
''' The Shipment Entry page's jobs (ShipmentEntryForm, frmCommercialInvoice, frmBulkUpdate) through the
''' services they end in, on the databases of Part006Databases.
''' </summary>
<Collection("LocalDatabases")>
Public Class Part011ShipmentEntryTests
    Implements IClassFixture(Of Part006Databases)

    Public Sub New(Databases As Part006Databases)
    End Sub

    ''' <summary>
    ''' SaveWaybill: an export to Saudi Arabia meets the SA rule of GstRules, whose form is made from
    ''' its type name as the entry form makes it.
    ''' </summary>
    <Fact>
    Public Sub GstRule_OfAnExportToSaudiArabia_NamesTheSaudiAdditionalPropertiesForm()
        Dim Waybill As New WaybillRecord With {.Product_Group = "EXP", .Product = "PPX", .Shpr_Country = "JO", .Shpr_City = "Amman", .Rcpt_Country = "SA"}

        Dim Rule = LookupListsService.GetApplicableGstRule(Waybill, LookupListsService.GetByProductCodeProductRecord("PPX"))

        Dim FormType = GetType(App.frmAdditionalPropertiesBase).Assembly.GetType(Rule.AdditionalPropertiesFormName)
        Using Form = CType(Activator.CreateInstance(FormType, False), App.frmAdditionalPropertiesBase)
            Form.Waybill = Waybill
            Assert.IsType(Of App.frmAdditionalProperties_SA)(Form)
        End Using
    End Sub

    ''' <summary>
    ''' frmCommercialInvoice's OK and the invoice report: two items saved, saved again without
    ''' doubling, and one report row for each.
    ''' </summary>
    <Fact>
    Public Sub CommercialInvoice_WithTwoItems_IsSavedOnceAndReportedRowByRow()
        Dim Waybill As New WaybillRecord With {.ID = 9100, .Waybill_No = "91006", .Product_Group = "EXP", .Shpr_Country = "JO", .Rcpt_Country = "AE", .Dest_Code = "DXB"}
        Dim Invoice As New CommInvoiceRecord With {.WaybillID = Waybill.ID, .Currency = "USD", .Date = Date.Today, .Number = "INV-7", .ExportReason = "Sale", .TaxID = ""}
        Dim Items As New List(Of CommInvoiceItemRecord) From {
            New CommInvoiceItemRecord With {.Description = "Books", .Quantity = 2, .UnitPrice = 12.5, .UnitType = "PCS", .ManufacturingCountry = "JO", .HsCode = "4901", .Reference = "A"},
            New CommInvoiceItemRecord With {.Description = "Maps", .Quantity = 1, .UnitPrice = 4, .UnitType = "PCS", .ManufacturingCountry = "AE", .HsCode = "4905", .Reference = "B"}}

        CommercialInvoiceService.SaveCommInvoiceRecord(Invoice, Items)
        Dim Saved As List(Of CommInvoiceItemRecord) = Nothing
        Dim Read = CommercialInvoiceService.GetByWaybillIDCommInvoiceRecord(Waybill.ID.ToString, Saved)
        CommercialInvoiceService.SaveCommInvoiceRecord(Read, Saved)
        CommercialInvoiceService.GetByWaybillIDCommInvoiceRecord(Waybill.ID.ToString, Saved)

        Assert.Equal("INV-7", Read.Number)
        Assert.Equal({"Books", "Maps"}, Saved.Select(Function(I) I.Description).OrderBy(Function(D) D).ToArray())
        Dim Report = WaybillService.GetCommInvoiceReport(Read, Saved, Waybill)
        Assert.Equal(2, CType(Report.DataSource, ICollection).Count)
    End Sub

    ''' <summary>
    ''' frmBulkUpdateProgress: every field the bulk update offers is set by its name on a pending
    ''' waybill, which is saved with it.
    ''' </summary>
    <Fact>
    Public Sub BulkUpdate_SetsEveryOfferedField_OnAPendingWaybill()
        Part006LibTests.AddShipperAccountAndStock()
        Dim Waybill = Part006LibTests.NewDomesticWaybill()
        Assert.False(WaybillService.SaveWaybillRecord(Waybill).HasErrors)

        Dim Fields = LookupListsService.GetAllBulkUpdateFields()
        Assert.NotEmpty(Fields)
        For Each Field In Fields
            Dim Value As Object = If(Field.DataType = CTSLib.Enums.BulkUpdateFieldDataTypeEnum.Bit, CObj(True), CObj("notify@example.com"))
            Waybill.GetType().GetProperty(Field.FieldName).SetValue(Waybill, Value, Nothing)
        Next
        Waybill.Shpt_Status = 0
        Assert.False(WaybillService.SaveWaybillRecord(Waybill, True, False, False, False).HasErrors)

        Dim Updated = WaybillService.GetByIDWaybillRecord(Waybill.ID)
        Assert.Equal("notify@example.com", Updated.Rcpt_Email)
        Assert.True(Updated.Notify_Receiver_Delivery)
        WaybillService.DeleteWaybillRecord(Updated)
    End Sub

    ''' <summary>
    ''' The import's frmCitiesCorrection closes with Cancel while a city is still missing.
    ''' </summary>
    <Fact>
    Public Sub CitiesCorrection_ClosesWhileACityIsMissing()
        App.MainModule.SelectedLanguage = New CTSLib.Entities.LanguageRecord With {.Code = "en"}
        Using Form As New App.frmCitiesCorrection()
            Form.Waybills = New List(Of WaybillRecord) From {New WaybillRecord With {.Rcpt_Country = "AE", .Rcpt_City = "Dubaiy"}}
            Assert.Equal(System.Windows.Forms.DialogResult.Cancel, ShowAndCloseTheWindow(Form))
        End Using
    End Sub

    ''' <summary>
    ''' The import wizard's window closes with Cancel on its first page, before the mapping page has
    ''' given grdColumns its list.
    ''' </summary>
    <Fact>
    Public Sub ImportWizard_ClosesOnItsFirstPage()
        App.MainModule.SelectedLanguage = New CTSLib.Entities.LanguageRecord With {.Code = "en"}
        Using Form As New App.WaybillsImportForm()
            Assert.Equal(System.Windows.Forms.DialogResult.Cancel, ShowAndCloseTheWindow(Form))
        End Using
    End Sub

    ''' <summary>
    ''' The import wizard's Next on the Source type page with no source chosen stays on the page
    ''' (lstDataSources_Validating refuses), with no error.
    ''' </summary>
    <Fact>
    Public Sub ImportWizard_NextWithNoSourceChosen_StaysOnTheSourceTypePage()
        App.MainModule.SelectedLanguage = New CTSLib.Entities.LanguageRecord With {.Code = "en"}
        Using Form As New App.WaybillsImportForm()
            Dim Failure As Exception = Nothing
            Dim Shown As DevExpress.XtraWizard.BaseWizardPage = Nothing
            Using Clicker As New System.Windows.Forms.Timer With {.Interval = 200}
                AddHandler Clicker.Tick, Sub()
                                             Clicker.Stop()
                                             Form.wzImport.SelectedPage = Form.wpSourceType
                                             Dim NextButton = Form.wzImport.Controls.OfType(Of System.Windows.Forms.FlowLayoutPanel)().Single().Controls.OfType(Of System.Windows.Forms.Button)().Single(Function(B) B.Text = "&Next >")
                                             Try
                                                 NextButton.PerformClick()
                                             Catch Ex As Exception
                                                 Failure = Ex
                                             End Try
                                             Shown = Form.wzImport.SelectedPage
                                             Form.DialogResult = System.Windows.Forms.DialogResult.Cancel
                                         End Sub
                Clicker.Start()
                Form.ShowDialog()
            End Using
            Assert.Null(Failure)
            Assert.Same(Form.wpSourceType, Shown)
        End Using
    End Sub

    ''' <summary>
    ''' The import wizard's mapping page: a source column picked in the grid for Notify receiver
    ''' upon shipping (whose EditValueChanging binds the grid again) lands in the field's record.
    ''' </summary>
    <Fact>
    Public Sub ImportWizard_SourceColumnPickedInTheMappingGrid_StaysPicked()
        App.MainModule.SelectedLanguage = New CTSLib.Entities.LanguageRecord With {.Code = "en"}
        Dim FilePath As String = IO.Path.Combine(IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N"))).FullName, "orders.csv")
        IO.File.WriteAllText(FilePath, "Reference,Notify" & vbCrLf & "R1,True" & vbCrLf)
        Using Form As New App.WaybillsImportForm()
            Dim Picked As ImportFieldDefinitionExtendedRecord = Nothing
            Dim Focused As Object = Nothing
            Using Clicker As New System.Windows.Forms.Timer With {.Interval = 200}
                AddHandler Clicker.Tick, Sub()
                                             Clicker.Stop()
                                             Dim NextButton = Form.wzImport.Controls.OfType(Of System.Windows.Forms.FlowLayoutPanel)().Single().Controls.OfType(Of System.Windows.Forms.Button)().Single(Function(B) B.Text = "&Next >")
                                             Form.wzImport.SelectedPage = Form.wpSourceType
                                             Form.lstDataSources.SelectedIndex = Form.lstDataSources.FindStringExact("Text File")
                                             NextButton.PerformClick()
                                             Form.txtFilePath.Text = FilePath
                                             Form.txtDelimiter.Text = ","
                                             Form.chkHasHeaders.Checked = True
                                             NextButton.PerformClick()
                                             Form.lstTables.SelectedIndex = 0
                                             NextButton.PerformClick()
                                             Dim View = Form.grdvColumns
                                             Dim Handle As Integer = Enumerable.Range(0, View.RowCount).Single(Function(H) CType(View.GetRow(H), ImportFieldDefinitionExtendedRecord).ID = 55)
                                             Picked = CType(View.GetRow(Handle), ImportFieldDefinitionExtendedRecord)
                                             View.FocusedRowHandle = Handle
                                             View.FocusedColumn = Form.colSrcFldName
                                             View.ShowEditor()
                                             CType(View.ActiveEditor, System.Windows.Forms.ComboBox).SelectedItem = "Notify"
                                             Focused = View.FocusedColumn
                                             View.FocusedRowHandle = If(Handle = 0, 1, 0)
                                             View.FocusedColumn = Form.colSrcFldName
                                             View.ShowEditor()
                                             Form.DialogResult = System.Windows.Forms.DialogResult.Cancel
                                         End Sub
                Clicker.Start()
                Form.ShowDialog()
            End Using
            Assert.Equal("Notify", Picked.SrcFldName)
            Assert.Same(Form.colSrcFldName, Focused)
        End Using
        IO.Directory.Delete(IO.Path.GetDirectoryName(FilePath), True)
    End Sub

    ''' <summary>
    ''' cmbCnsgnCountry_Validated with a typed country the combo has not matched to an item yet (no
    ''' SelectedValue): no country, and no error.
    ''' </summary>
    <Fact>
    Public Sub TypedReceiverCountry_NotYetMatched_ResolvesToNoCountry()
        Assert.Null(AddressService.ResolveCountry(Nothing))
    End Sub

    ''' <summary>
    ''' ShipmentEntryForm's weight box emptied, as by selecting its text and pressing Backspace: no
    ''' error, the record keeps its weight and the focus stays in the box.
    ''' </summary>
    <Fact>
    Public Sub EmptiedWeightBox_RaisesNothingAndKeepsTheRecordsWeight()
        App.MainModule.SelectedLanguage = New CTSLib.Entities.LanguageRecord With {.Code = "en"}
        Using Form As New App.ShipmentEntryForm()
            Dim Waybill As New WaybillRecord With {.Shpt_Weight = 2.5F}
            Form.WaybillRecordBindingSource.DataSource = Waybill
            Form.Show()
            Form.ActiveControl = Form.txtWeight
            Assert.Null(Record.Exception(Sub() Form.txtWeight.Text = ""))
            Assert.Equal(2.5F, Waybill.Shpt_Weight)
            Form.ActiveControl = Form.txtPieces
            Assert.Same(Form.txtWeight, Form.ActiveControl)
        End Using
    End Sub

    ''' <summary>
    ''' Shows the dialog and closes its window at the first tick; a dialog still open then (its close
    ''' refused, or failed with an error the program would report) is ended with Abort by the second.
    ''' </summary>
    Private Shared Function ShowAndCloseTheWindow(Form As System.Windows.Forms.Form) As System.Windows.Forms.DialogResult
        Dim Ticks = 0
        Dim Reported As Threading.ThreadExceptionEventHandler = Sub(s, e)
                                                                End Sub
        AddHandler System.Windows.Forms.Application.ThreadException, Reported
        Using Closer As New System.Windows.Forms.Timer With {.Interval = 200}
            AddHandler Closer.Tick, Sub()
                                        Ticks += 1
                                        If Ticks = 1 Then Form.Close() Else Form.DialogResult = System.Windows.Forms.DialogResult.Abort
                                    End Sub
            Closer.Start()
            Try
                Return Form.ShowDialog()
            Finally
                RemoveHandler System.Windows.Forms.Application.ThreadException, Reported
            End Try
        End Using
    End Function

    ''' <summary>
    ''' ShipmentEntryForm's receiver country changed from one with the EORI row (United Kingdom) to one
    ''' with the short code (United Arab Emirates), as the country change shows and hides them: the
    ''' Short Code label and box are laid out in the first two cells of that row (row 8).
    ''' </summary>
    <Fact>
    Public Sub ReceiverCountryWithEORIThenWithShortCode_LaysTheShortCodeOutInItsRow()
        App.MainModule.SelectedLanguage = New CTSLib.Entities.LanguageRecord With {.Code = "en"}
        Using Form As New App.ShipmentEntryForm()
            Form.WaybillRecordBindingSource.DataSource = New WaybillRecord()
            Form.Show()
            Dim ApplyShortCode = GetType(App.ShipmentEntryForm).GetMethod("ApplyShortCodeSettingsForConsignee", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            For Each EORI In {True, False}
                Form.lblReceiverEORI.Visible = EORI
                Form.tlpReceiverDetails.Controls("_txtCnsgnInfo_EORI").Visible = EORI
                ApplyShortCode.Invoke(Form, {New CountryRecord With {.ShortCodeEnabled = Not EORI}})
            Next
            Assert.Equal(New System.Windows.Forms.TableLayoutPanelCellPosition(0, 8), Form.tlpReceiverDetails.GetPositionFromControl(Form.lblShortCode))
            Assert.Equal(New System.Windows.Forms.TableLayoutPanelCellPosition(1, 8), Form.tlpReceiverDetails.GetPositionFromControl(Form.txtShortCode))
        End Using
    End Sub

    ''' <summary>
    ''' ShipmentEntryForm's receiver country changed twice to one that enforces the short code, then
    ''' to one where it is optional: an empty short code then passes.
    ''' </summary>
    <Fact>
    Public Sub ReceiverCountryEnforcingTheShortCodeTwiceThenOptional_TakesAnEmptyShortCode()
        App.MainModule.SelectedLanguage = New CTSLib.Entities.LanguageRecord With {.Code = "en"}
        Using Form As New App.ShipmentEntryForm()
            Form.WaybillRecordBindingSource.DataSource = New WaybillRecord()
            Form.Show()
            Dim ApplyShortCode = GetType(App.ShipmentEntryForm).GetMethod("ApplyShortCodeSettingsForConsignee", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            For Each Enforced In {True, True, False}
                ApplyShortCode.Invoke(Form, {New CountryRecord With {.ShortCodeEnabled = True, .ShortCodeEnforced = Enforced}})
            Next
            Form.txtShortCode.Text = ""
            Assert.False(Refuses(Form.txtShortCode))
        End Using
    End Sub

    ''' <summary>Raises the box's own Validating checks alone; True when one of them refuses.</summary>
    Friend Shared Function Refuses(Box As System.Windows.Forms.Control) As Boolean
        Dim e As New System.ComponentModel.CancelEventArgs()
        GetType(System.Windows.Forms.Control).GetMethod("OnValidating", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Box, {e})
        Return e.Cancel
    End Function

    ''' <summary>
    ''' The import wizard's table page with a saved text template: entering it reselects the
    ''' template's table without a question; picking the folder's other table asks once, and No keeps
    ''' the saved table.
    ''' </summary>
    <Fact>
    Public Sub ImportWizard_TemplatesTableIsReselectedWithoutAQuestion_AnotherTableAsksOnce()
        App.MainModule.SelectedLanguage = New CTSLib.Entities.LanguageRecord With {.Code = "en"}
        Dim Folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N"))).FullName
        IO.File.WriteAllText(IO.Path.Combine(Folder, "orders.csv"), "Reference" & vbCrLf & "R1" & vbCrLf)
        IO.File.WriteAllText(IO.Path.Combine(Folder, "returns.csv"), "Reference" & vbCrLf & "R2" & vbCrLf)
        Dim PluginID As Integer = ImportingService.GetImportPlugins(1).Single(Function(P) P.Name = "Text File").ID
        ImportingService.SaveTemplate(New TemplateRecord With {.Name = "Orders file", .ImportType = 1, .DataSourceType = PluginID, .FileName = IO.Path.Combine(Folder, "orders.csv"), .SourceTableName = "orders#csv", .HasHeader = True, .DelimiterCharacter = ","}, Nothing, Nothing)
        Dim Prompts As New List(Of System.Windows.Forms.Form)
        Dim PromptsOnEntering As Integer = -1
        Dim Selected As Object = Nothing
        Using Form As New App.WaybillsImportForm()
            Using Answerer As New System.Windows.Forms.Timer With {.Interval = 100}, Clicker As New System.Windows.Forms.Timer With {.Interval = 200}
                AddHandler Answerer.Tick, Sub()
                                              For Each Prompt In System.Windows.Forms.Application.OpenForms.OfType(Of System.Windows.Forms.Form)().Where(Function(F) F IsNot Form AndAlso Not Prompts.Contains(F)).ToList()
                                                  Prompts.Add(Prompt)
                                                  Prompt.DialogResult = System.Windows.Forms.DialogResult.No
                                              Next
                                          End Sub
                AddHandler Clicker.Tick, Sub()
                                             Clicker.Stop()
                                             Dim NextButton = Form.wzImport.Controls.OfType(Of System.Windows.Forms.FlowLayoutPanel)().Single().Controls.OfType(Of System.Windows.Forms.Button)().Single(Function(B) B.Text = "&Next >")
                                             Form.lstTemplates.SelectedIndex = Form.lstTemplates.FindStringExact("Orders file")
                                             Form.wzImport.SelectedPage = Form.wpSourceType
                                             NextButton.PerformClick()
                                             NextButton.PerformClick()
                                             PromptsOnEntering = Prompts.Count
                                             Form.lstTables.SelectedItem = "returns#csv"
                                             Selected = Form.lstTables.SelectedItem
                                             Form.DialogResult = System.Windows.Forms.DialogResult.Cancel
                                         End Sub
                Answerer.Start()
                Clicker.Start()
                Form.ShowDialog()
            End Using
        End Using
        ImportingService.DeleteTemplate(ImportingService.GetTemplates(1, False).Single(Function(T) T.Name = "Orders file").ID)
        IO.Directory.Delete(Folder, True)
        Assert.Equal(0, PromptsOnEntering)
        Assert.Equal(1, Prompts.Count)
        Assert.Equal("orders#csv", Selected)
    End Sub

    ''' <summary>
    ''' The import wizard's mapping grid built from a saved template: the receiver e-mail is required
    ''' when the template maps Notify receiver upon receiving, not when it maps only Notify shipper
    ''' upon receiving.
    ''' </summary>
    <Fact>
    Public Sub ImportTemplate_ReceiverEmail_IsRequiredByTheReceiversNotificationOnly()
        App.MainModule.SelectedLanguage = New CTSLib.Entities.LanguageRecord With {.Code = "en"}
        Dim Definitions = ImportingService.GetImportFieldsDefinitions(1)
        Dim Flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Dim FormType = GetType(App.BaseImportForm)
        Dim EmailRequired = Function(Mapped As Integer) As Boolean
                                Using Form As New App.WaybillsImportForm()
                                    FormType.GetField("_SourceFields", Flags).SetValue(Form, New Dictionary(Of String, String) From {{"Notify", ""}})
                                    CType(FormType.GetField("_FullTemplateRecord", Flags).GetValue(Form), FullTemplateRecord).Details = New List(Of TemplateDetailRecord) From {
                                        New TemplateDetailRecord With {.FieldID = Mapped, .FieldCategoryID = Definitions.Single(Function(D) D.ID = Mapped).FieldCategoryID, .SourceFieldName = "Notify"}}
                                    FormType.GetMethod("BuildColumnsGridDataSource", Flags).Invoke(Form, {Definitions})
                                    Return CType(FormType.GetField("_ImportFieldDefinitionsExtended", Flags).GetValue(Form), List(Of ImportFieldDefinitionExtendedRecord)).Single(Function(R) R.ID = 12).Required
                                End Using
                            End Function
        Assert.False(EmailRequired(54))
        Assert.True(EmailRequired(56))
    End Sub

    ''' <summary>
    ''' frmAdditionalProperties_IN opened for a waybill with tax paid: with the tax amount emptied, OK
    ''' is refused and the waybill keeps its amount.
    ''' </summary>
    <Fact>
    Public Sub IndianTaxDialog_TaxPaidWithTheAmountEmptied_IsRefused()
        App.MainModule.SelectedLanguage = New CTSLib.Entities.LanguageRecord With {.Code = "en"}
        Dim Waybill As New WaybillRecord With {.TaxPaid = True, .TaxAmount = 12.5F, .InvoiceNumber = "INV-1", .ShipperTaxID = "27AAAPL1234C1ZV", .InvoiceDate = Date.Today.ToShortDateString()}
        Using Form As New App.frmAdditionalProperties_IN()
            Form.Waybill = Waybill
            Form.Show()
            Form.txtTaxAmount.Text = ""
            Form.btnOK.PerformClick()
            Assert.NotEqual(System.Windows.Forms.DialogResult.OK, Form.DialogResult)
        End Using
        Assert.True(Waybill.TaxPaid)
        Assert.Equal(12.5F, Waybill.TaxAmount)
    End Sub

    ''' <summary>
    ''' The import's frmCitiesCorrection: a waybill imported without a receiver city gets its row to
    ''' correct, with the country and an empty city.
    ''' </summary>
    <Fact>
    Public Sub CitiesCorrection_AWaybillWithoutACity_GetsItsRow()
        App.MainModule.SelectedLanguage = New CTSLib.Entities.LanguageRecord With {.Code = "en"}
        Using Form As New App.frmCitiesCorrection()
            Form.Waybills = New List(Of WaybillRecord) From {New WaybillRecord With {.Rcpt_Country = "JO", .Rcpt_City = ""}}
            Form.Show()
            Dim Row = Assert.Single(CType(Form.grdCities.DataSource, List(Of App.PresentationEntities.CityCorrectionRecordView)))
            Assert.Equal({"JO", ""}, {Row.CountryCode, Row.InvalidCityName})
        End Using
    End Sub

    ''' <summary>
    ''' frmPieces opened on a shipment's two pieces: with every row deleted, OK hands back no
    ''' dimensions and empty totals.
    ''' </summary>
    <Fact>
    Public Sub Pieces_AllRowsDeletedThenOK_HandBackNoDimensionsAndEmptyTotals()
        Dim Items As New List(Of ItemRecord) From {New ItemRecord With {.Pieces = 2, .Length = 10, .Width = 10, .Height = 10, .GrossWeight = 3}}
        Using Pieces As New App.frmPieces()
            Pieces.DimensionsXML = WaybillService.ConvertItemsToDimensionsXml(Items, "KG")
            Pieces.WeightUnit = "KG"
            Pieces.Show()
            Assert.Equal(2, Pieces.ItemsTotals.TotalPieces)
            Pieces.bsPieces.Clear()
            Pieces.btnOK.PerformClick()
            Assert.Equal(String.Empty, Pieces.DimensionsXML)
            Assert.Equal(0, Pieces.ItemsTotals.TotalPieces)
            Assert.Equal(0, Pieces.ItemsTotals.TotalGrossWeight)
        End Using
    End Sub

    ''' <summary>
    ''' frmMain's pending grid (started offline): focusing a shipment whose product is unset leaves
    ''' the commercial invoice button off, as for any shipment without a product.
    ''' </summary>
    <Fact>
    Public Sub PendingShipmentWithoutProduct_Selected_LeavesTheCommercialInvoiceOff()
        Dim Flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Dim Offline As Boolean = App.MainModule.IsOffline
        App.MainModule.IsOffline = True
        Try
            Using Main As New App.frmMain()
                GetType(App.frmMain).GetField("_Products", Flags).SetValue(Main, LookupListsService.GetAllProducts())
                Main.grdShipmentEntry.DataSource = New List(Of App.PresentationEntities.WaybillRecordView) From {
                    New App.PresentationEntities.WaybillRecordView With {.Dest_Code = "DXB", .Product_Group = "EXP", .Product = "PPX"},
                    New App.PresentationEntities.WaybillRecordView With {.Dest_Code = "DXB", .Product_Group = "EXP"}}
                Main.grdvShipmentEntry.FocusedRowHandle = 1
                GetType(App.frmMain).GetMethod("grdvShipmentEntry_SelectionChanged", Flags).Invoke(Main, {Main.grdvShipmentEntry, Nothing})
                Assert.False(Main.bbiShipmentEntryCommercialInvoice.Enabled)
            End Using
        Finally
            App.MainModule.IsOffline = Offline
        End Try
    End Sub

End Class

''' <summary>
''' The Shipment Entry page's jobs that go to the web services (Part015WebServices).
''' </summary>
<Collection("LocalDatabases")>
Public Class Part011ShipmentPricingTests
    Implements IClassFixture(Of Part006Databases), IClassFixture(Of Part015WebServices)

    Public Sub New(Databases As Part006Databases, Host As Part015WebServices)
    End Sub

    ''' <summary>
    ''' frmPriceWaybillsProgress: a prepaid pending waybill is priced at its shipper account's rate,
    ''' which the grid's price column shows.
    ''' </summary>
    <Fact>
    Public Sub PriceShipments_PutsTheShipperAccountsRateOnTheWaybill()
        Part015WebServicesTests.EnsureRegistered()
        Dim Waybill As New WaybillRecord With {.Payment_method = "P", .Shpr_Acct_No = "100200", .Origin_Code = "AMM", .Shpr_City = "Amman", .Shpr_Country = "JO",
            .Rcpt_City = "Dubai", .Rcpt_Country = "AE", .Product_Group = "EXP", .Product = "PPX", .Chargeable_Weight = 0.5, .Weight_Unit = "KG"}

        Assert.False(WaybillService.CalculateWaybillsRates(Waybill).HasErrors)

        ' 15 and 5 for the one started kilogram.
        Assert.Equal(20D, Waybill.Total_Price)
        Assert.Equal("USD", Waybill.PriceCurrency)
    End Sub

    ''' <summary>
    ''' ShipmentEntryForm's Edit of a saved Prepaid shipment from Amman to Amman on the express product
    ''' PPX, as an office with road freight (express products at home too) saves it: the reopened
    ''' waybill keeps its product's group, EXP, and with it the express approval that the account has,
    ''' not the domestic Prepaid one that it lacks.
    ''' </summary>
    <Fact>
    Public Sub ReopenedDomesticExpressShipment_KeepsItsExpressGroupAndApproval()
        App.MainModule.SelectedLanguage = New CTSLib.Entities.LanguageRecord With {.Code = "en"}
        Part015WebServicesTests.EnsureRegistered()
        Part006LibTests.AddShipperAccountAndStock()
        Dim Account = AccountService.GetByNumberAccountRecord("1001")
        Account.EXP_ASCC = True
        AccountService.SaveAccountRecord(Account)
        WaybillRangeService.SaveWaybillRange(New WaybillRangeRecord With {.Product = "EXP", .FromWaybill = 6000, .CurrentWaybill = 6000, .ToWaybill = 6100, .LastUsed = Date.Now, .Ts = Date.Now})
        LookupListsService.SaveRoadFreightSettings(New List(Of RoadFreightSettingRecord) From {New RoadFreightSettingRecord With {.AccountEntity = "AMM"}})
        Dim Waybill = Part006LibTests.NewDomesticWaybill()
        With Waybill
            .Product_Group = "EXP"
            .Product = "PPX"
            .Payment_method = "P"
            .Customs_Value = 100
        End With
        Assert.False(WaybillService.SaveWaybillRecord(Waybill, False, False, False, True).HasErrors)

        Using Form As New App.ShipmentEntryForm()
            Dim Reopened As WaybillRecord = Nothing
            Dim AccountError As String = Nothing
            Using Closer As New System.Windows.Forms.Timer With {.Interval = 200}
                AddHandler Closer.Tick, Sub()
                                            Closer.Stop()
                                            Try
                                                Form.ValidateChildren()
                                                AccountError = Form.ValidationProvider1.GetError(Form.lstAccounts)
                                                Reopened = CType(Form.WaybillRecordBindingSource.Current, WaybillRecord)
                                            Finally
                                                Form.DialogResult = System.Windows.Forms.DialogResult.Cancel
                                            End Try
                                        End Sub
                AddHandler Form.Shown, Sub() Closer.Start()
                Form.ShowEdit(WaybillService.GetByIDWaybillRecord(Waybill.ID), Nothing)
            End Using
            Assert.Equal("EXP", Reopened.Product_Group)
            Assert.Equal("", AccountError)
        End Using
    End Sub

    ''' <summary>
    ''' ShipmentEntryForm's shipment to a receiver country that asks for an EORI (United Kingdom):
    ''' the Receiver EORI box is shown and takes typing.
    ''' </summary>
    <Fact>
    Public Sub ReceiverCountryWithEORI_ShowsAnEORIBoxThatTakesTyping()
        App.MainModule.SelectedLanguage = New CTSLib.Entities.LanguageRecord With {.Code = "en"}
        Part015WebServicesTests.EnsureRegistered()
        Part006LibTests.AddShipperAccountAndStock()
        Dim Waybill = Part006LibTests.NewDomesticWaybill()
        Using Form As New App.ShipmentEntryForm()
            Dim EORIBox = Form.tlpReceiverDetails.Controls("_txtCnsgnInfo_EORI")
            Dim Shown, Typable, Closing As Boolean
            Using Closer As New System.Windows.Forms.Timer With {.Interval = 200}
                AddHandler Closer.Tick, Sub()
                                            ' Later ticks answer the save prompt that the changed country asks on close.
                                            For Each Open In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().Where(Function(F) F IsNot Form).ToArray()
                                                Open.Close()
                                            Next
                                            If Closing Then Return
                                            Closing = True
                                            Try
                                                Form.cmbCnsgnCountry.SelectedValue = "GB"
                                                Shown = EORIBox.Visible
                                                Typable = EORIBox.Enabled
                                            Finally
                                                Form.BeginInvoke(New Action(Sub() Form.DialogResult = System.Windows.Forms.DialogResult.Cancel))
                                            End Try
                                        End Sub
                AddHandler Form.Shown, Sub() Closer.Start()
                Form.ShowEdit(Waybill, Nothing)
            End Using
            Assert.True(Shown)
            Assert.True(Typable)
        End Using
    End Sub

    ''' <summary>
    ''' ShipmentEntryForm's Next (EditWaybill of the next row, after the save that validates the form)
    ''' from a shipment with Cash on delivery to one without: the COD value box asks for no value.
    ''' </summary>
    <Fact>
    Public Sub NextFromACashOnDeliveryShipment_AsksNoCODValueOfOneWithout()
        App.MainModule.SelectedLanguage = New CTSLib.Entities.LanguageRecord With {.Code = "en"}
        Part015WebServicesTests.EnsureRegistered()
        Part006LibTests.AddShipperAccountAndStock()
        Dim Account = AccountService.GetByNumberAccountRecord("1001")
        Account.EXP_ASCC = True
        Account.DOM_ASCC = True
        AccountService.SaveAccountRecord(Account)
        WaybillRangeService.SaveWaybillRange(New WaybillRangeRecord With {.Product = "EXP", .FromWaybill = 6000, .CurrentWaybill = 6000, .ToWaybill = 6100, .LastUsed = Date.Now, .Ts = Date.Now})
        Dim WithCOD = Part006LibTests.NewDomesticWaybill()
        With WithCOD
            .Rcpt_City = "Dubai"
            .Rcpt_Country = "AE"
            .Rcpt_Co_Dept = "Omar"
            .Product_Group = "EXP"
            .Product = "PPX"
            .Customs_Value = 100
            .Services = "CODS"
            .COD_Value = 50
        End With
        Assert.False(WaybillService.SaveWaybillRecord(WithCOD).HasErrors)
        Dim WithoutCOD = Part006LibTests.NewDomesticWaybill()
        Assert.False(WaybillService.SaveWaybillRecord(WithoutCOD).HasErrors)

        Using Form As New App.ShipmentEntryForm()
            Dim CODError As String = Nothing
            Using Closer As New System.Windows.Forms.Timer With {.Interval = 200}
                AddHandler Closer.Tick, Sub()
                                            Closer.Stop()
                                            Try
                                                Form.ValidateChildren()
                                                GetType(App.ShipmentEntryForm).GetMethod("EditWaybill", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Form, {WithoutCOD.ID, -1, Nothing})
                                                Form.ValidateChildren()
                                                CODError = Form.ValidationProvider1.GetError(Form.txtCODVlu)
                                            Finally
                                                Form.DialogResult = System.Windows.Forms.DialogResult.Cancel
                                            End Try
                                        End Sub
                AddHandler Form.Shown, Sub() Closer.Start()
                Form.ShowEdit(WaybillService.GetByIDWaybillRecord(WithCOD.ID), Nothing)
            End Using
            Assert.Equal("", CODError)
        End Using
    End Sub

    ''' <summary>
    ''' ShipmentEntryForm's Edit of a shipment whose shipper has a contact added in the address book
    ''' with no department: the form opens, and lists the shipper's named departments.
    ''' </summary>
    <Fact>
    Public Sub EditWithAShipperContactWithoutDepartment_Opens()
        App.MainModule.SelectedLanguage = New CTSLib.Entities.LanguageRecord With {.Code = "en"}
        ' ShipperDepartmentService keeps one address book's departments across each class's fresh
        ' databases: none is kept before this test, nor after it.
        ShipperDepartmentService.GetAll(0)
        Part015WebServicesTests.EnsureRegistered()
        Part006LibTests.AddShipperAccountAndStock()
        Dim Shipper As New AddressBookRecord With {.Company_Name = "Olive Co", .Address_Line_1 = "3 Rainbow St", .City = "Amman", .Country_Code = "JO",
                                                   .Tel_No = "065000003", .Is_Shipper = True}
        Assert.False(AddressBookService.SaveAddressBookRecord(Shipper, New List(Of DepartmentContactRecord) From {
            New DepartmentContactRecord With {.Dept_Name = "Sales", .Dept_ContactName = "Rami", .Dept_ContactPhone = "065000004", .Dept_Default = True},
            New DepartmentContactRecord With {.Dept_ContactName = "Dana", .Dept_ContactPhone = "065000005"}}).HasErrors)
        Dim Waybill = Part006LibTests.NewDomesticWaybill()
        Waybill.Shpr_ID = Shipper.ID
        Assert.False(WaybillService.SaveWaybillRecord(Waybill).HasErrors)

        Using Form As New App.ShipmentEntryForm()
            Dim Departments As String() = Nothing
            Using Closer As New System.Windows.Forms.Timer With {.Interval = 200}
                AddHandler Closer.Tick, Sub()
                                            Closer.Stop()
                                            Departments = Form.cmbShipperDepartments.Items.Cast(Of String)().ToArray()
                                            Form.DialogResult = System.Windows.Forms.DialogResult.Cancel
                                        End Sub
                AddHandler Form.Shown, Sub() Closer.Start()
                Form.ShowEdit(WaybillService.GetByIDWaybillRecord(Waybill.ID), Nothing)
            End Using
            ShipperDepartmentService.GetAll(0)
            Assert.Contains("Sales", Departments)
        End Using
    End Sub

    ''' <summary>
    ''' ShipmentEntryForm's close (as Escape closes it) after a saved shipment's weight is typed in its
    ''' box: the form asks whether to save the changes.
    ''' </summary>
    <Fact>
    Public Sub EditedShipment_AsksToSaveTheChangesWhenClosed()
        App.MainModule.SelectedLanguage = New CTSLib.Entities.LanguageRecord With {.Code = "en"}
        Part015WebServicesTests.EnsureRegistered()
        Part006LibTests.AddShipperAccountAndStock()
        Dim Waybill = Part006LibTests.NewDomesticWaybill()
        Assert.False(WaybillService.SaveWaybillRecord(Waybill).HasErrors)
        Dim Asked As New List(Of String)
        Dim Ticks = 0
        Using Form As New App.ShipmentEntryForm(), Closer As New System.Windows.Forms.Timer With {.Interval = 200}
            AddHandler Closer.Tick, Sub()
                                        Ticks += 1
                                        For Each Open In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().Where(Function(F) F IsNot Form).ToArray()
                                            Asked.Add(Open.Text)
                                            Open.Close()
                                        Next
                                        If Ticks = 1 Then
                                            Form.txtWeight.Text = "3"
                                            Form.BeginInvoke(New Action(AddressOf Form.Close))
                                        ElseIf Ticks > 4 Then
                                            Form.DialogResult = System.Windows.Forms.DialogResult.Abort
                                        End If
                                    End Sub
            AddHandler Form.Shown, Sub() Closer.Start()
            Form.ShowEdit(WaybillService.GetByIDWaybillRecord(Waybill.ID), Nothing)
        End Using
        Assert.Equal({"ClickToShip"}, Asked)
    End Sub

End Class
