''' <summary>
''' 010's reports as 006's report jobs pick, fill and lay them out, on the 007 databases.
''' </summary>
<Collection("LocalDatabases")>
Public Class Part010ReportsTests
    Implements IClassFixture(Of Part006Databases)

    Public Sub New(Databases As Part006Databases)
    End Sub

    Private Shared Function Waybill(Number As String, ShortCode As String) As WaybillRecord
        Return New WaybillRecord With {.Waybill_No = Number, .ShortCode = ShortCode, .Shpr_Acct_No = "1001", .Payment_method = "P", .Product_Group = "DOM",
                                       .Product = "ONP", .No_of_Pieces = 1, .Rcpt_Name = "Receiver Co", .Rcpt_City = "Irbid", .Ts = Date.Now, .Ship_Date = Date.Now}
    End Function

    ''' <summary>
    ''' Lays the report out again and gives, row by row, the waybill number and what the label
    ''' bound to the column prints (nothing when it is hidden).
    ''' </summary>
    Private Shared Function PrintedRows(Report As DevExpress.XtraReports.UI.XtraReport, Column As String) As List(Of String)
        Dim Rows As New List(Of String)
        Dim Label = Report.Bands.SelectMany(Function(B) B.Controls).First(Function(C) C.DataBindings.Any(Function(B) B.DataMember = Column))
        AddHandler Label.BeforePrint, Sub() Rows.Add(Report.GetCurrentColumnValue("WaybillNumber") & If(Label.Visible, " " & Label.Text, ""))
        Report.CreateDocument()
        Return Rows.Distinct.ToList
    End Function

    ''' <summary>
    ''' As frmMain prints the selected waybills on the form Waybill_Form names: a waybill without
    ''' a short code prints without the short-code label.
    ''' </summary>
    <Fact>
    Public Sub WaybillReport_PrintsTheShortCodeLabel_OnlyForAWaybillWithACode()
        Dim Settings = SettingsService.GetSettings
        Dim Form As String = Settings.Waybill_Form
        Try
            Settings.Waybill_Form = "AWBLaser_DAM"
            SettingsService.SaveSettings(Settings)
            Dim Report = WaybillService.GetWaybillReport(New List(Of WaybillRecord) From {Waybill("1001", "SC-4711"), Waybill("1002", "")})

            Assert.Equal("AWBLaser_DAM", Report.GetType.Name)
            Assert.Equal({"1001 SC-4711", "1002"}, PrintedRows(Report, "ShortCode"))
        Finally
            Settings.Waybill_Form = Form
            SettingsService.SaveSettings(Settings)
        End Try
    End Sub

    ''' <summary>
    ''' As the manifest job prints the waybills it has manifested, on the report the seed names in
    ''' Manifest_Form.
    ''' </summary>
    <Fact>
    Public Sub ManifestReport_LaysOutARowForEachManifestedWaybill()
        Dim Manifest As Object = New ManifestRecord With {.Name = "EOD", .TS = Date.Now}
        Using Main As New DBs.DBMain()
            Main.DB.Add(Manifest)
        End Using
        Dim Waybills As New List(Of WaybillRecord) From {Waybill("2001", ""), Waybill("2002", "")}
        Waybills.ForEach(Sub(W) W.Manifest_ID = Manifest.ID)

        Dim Report = WaybillService.GetManifestReport(Waybills)

        Assert.Equal("ManifestPrintOut", Report.GetType.Name)
        Assert.Equal({"2001 2001", "2002 2002"}, PrintedRows(Report, "WaybillNumber"))
    End Sub

    ''' <summary>
    ''' The DAM waybill prints the shipment time as hours and minutes.
    ''' </summary>
    <Fact>
    Public Sub DamWaybill_PrintsTheShipmentTimeInHoursAndMinutes()
        Dim Settings = SettingsService.GetSettings
        Dim Form As String = Settings.Waybill_Form
        Try
            Settings.Waybill_Form = "AWBLaser_DAM"
            SettingsService.SaveSettings(Settings)
            Dim Shipment = Waybill("3001", "")
            Shipment.Ts = New Date(2026, 7, 15, 14, 25, 0)
            Dim Report = WaybillService.GetWaybillReport(Shipment)
            Dim Label = Report.Bands.SelectMany(Function(B) B.Controls).First(Function(C) C.Name = "PrintTime1")
            Dim Printed As String = Nothing
            AddHandler Label.BeforePrint, Sub() Printed = Label.Text
            Report.CreateDocument()

            Assert.Equal("14:25", Printed)
        Finally
            Settings.Waybill_Form = Form
            SettingsService.SaveSettings(Settings)
        End Try
    End Sub

End Class
