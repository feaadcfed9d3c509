''' <summary>
''' The Shipment Entry page's printing jobs (frmMain's print of the selected waybills,
''' frmPrintingInvoicesProgress) through 006's services as 011 calls them, on Part006Databases.
''' </summary>
<Collection("LocalDatabases")>
Public Class Part011ShipmentPrintTests
    Implements IClassFixture(Of Part006Databases)

    Public Sub New(Databases As Part006Databases)
    End Sub

    Private Shared Function SavedWaybill(ProductGroup As String, Product As String) As WaybillRecord
        Part006LibTests.AddShipperAccountAndStock()
        Dim Waybill = WaybillService.NewWaybillRecord()
        With Waybill
            .Product_Group = ProductGroup
            .Product = Product
            .Rcpt_Name = "Receiver Co"
            .Rcpt_Addr1 = "2 Main St"
            .Rcpt_City = "Irbid"
            .Rcpt_Country = "JO"
            .Rcpt_Phone1 = "027000000"
            .No_of_Pieces = 2
            .Customs_Value = 30
        End With
        Assert.False(WaybillService.SaveWaybillRecord(Waybill).HasErrors)
        Return Waybill
    End Function

    ''' <summary>
    ''' frmMain's print: the settings' item form gives a label for each piece, and the end of
    ''' printing saves the waybill as printed.
    ''' </summary>
    <Fact>
    Public Sub PrintedWaybill_TakesAnItemLabelForEachPiece_AndIsSavedAsPrinted()
        Dim Settings = SettingsService.GetSettings
        Dim ItemForm As String = Settings.ItemForm
        Dim Waybill = SavedWaybill("DOM", "ONP")
        Try
            Settings.ItemForm = "ItemLabel"
            SettingsService.SaveSettings(Settings)

            Dim Labels = CType(WaybillService.GetItemReport(Waybill).DataSource, List(Of ItemReport))
            Assert.Equal({Waybill.Waybill_No & " 001", Waybill.Waybill_No & " 002"}, Labels.Select(Function(L) L.WaybillNumber & " " & L.ItemNumber).ToArray())

            Waybill.PrintedFlag = 1
            Assert.False(WaybillService.SaveWaybillRecord(Waybill, False, False, False, False).HasErrors)
            Assert.Equal(1S, CShort(WaybillService.GetByIDWaybillRecord(Waybill.ID).PrintedFlag))
        Finally
            Settings.ItemForm = ItemForm
            SettingsService.SaveSettings(Settings)
            WaybillService.DeleteWaybillRecord(WaybillService.GetByIDWaybillRecord(Waybill.ID))
        End Try
    End Sub

    ''' <summary>
    ''' frmPrintingInvoicesProgress: a waybill without an invoice gets the default one, made from its
    ''' goods, pieces and customs value, read back and laid out as the invoice report.
    ''' </summary>
    <Fact>
    Public Sub PrintInvoices_AWaybillWithoutAnInvoice_GetsTheDefaultOneFromItsGoods()
        Dim Waybill = SavedWaybill("DOM", "ONP")
        Try
            Dim Items As List(Of CommInvoiceItemRecord) = Nothing
            Assert.Null(CommercialInvoiceService.GetByWaybillIDCommInvoiceRecord(Waybill.ID.ToString, Items))

            CommercialInvoiceService.SaveDefaultCommercialInvoice(Waybill)
            Dim Invoice = CommercialInvoiceService.GetByWaybillIDCommInvoiceRecord(Waybill.ID.ToString, Items)

            Dim Item = Items.Single
            Assert.Equal(Waybill.Description_Of_Goods, Item.Description)
            Assert.Equal(2.0, CDbl(Item.Quantity))
            Assert.Equal(30.0, CDbl(Item.UnitPrice))
            Assert.Equal(1, CType(WaybillService.GetCommInvoiceReport(Invoice, Items).DataSource, ICollection).Count)
        Finally
            WaybillService.DeleteWaybillRecord(WaybillService.GetByIDWaybillRecord(Waybill.ID))
        End Try
    End Sub

End Class
