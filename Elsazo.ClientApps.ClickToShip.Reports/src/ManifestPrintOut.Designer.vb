Namespace Global.Elsazo.ClientApps.ClickToShip.Lib.Reports
    ''' <summary>
    ''' The end-of-day manifest (System_Settings Manifest_Form): a row for each waybill WaybillService.GetManifestReport binds.
    ''' </summary>
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    <Global.Elsazo.ClientApps.ClickToShip.Lib.ReportInfoAttrib("Manifest", Global.Elsazo.ClientApps.ClickToShip.Lib.Services.ReportsService.ReportCategory.EODManifest, 0, 0)>
    Partial Public Class ManifestPrintOut
        Inherits DevExpress.XtraReports.UI.XtraReport

        Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
        Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XrLabel10 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XrLabel11 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XrLabel12 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XrLabel13 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
        Friend WithEvents XrLabel14 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XrLabel15 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XrLabel16 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XrLabel17 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XrLabel18 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XrLabel19 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XrLabel20 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XrLabel21 As DevExpress.XtraReports.UI.XRLabel

        Private Sub InitializeComponent()
            Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
            Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
            Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
            Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
            Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
            Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
            Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
            Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
            Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
            Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
            Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
            Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
            Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel()
            Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel()
            Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
            Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel()
            Me.XrLabel15 = New DevExpress.XtraReports.UI.XRLabel()
            Me.XrLabel16 = New DevExpress.XtraReports.UI.XRLabel()
            Me.XrLabel17 = New DevExpress.XtraReports.UI.XRLabel()
            Me.XrLabel18 = New DevExpress.XtraReports.UI.XRLabel()
            Me.XrLabel19 = New DevExpress.XtraReports.UI.XRLabel()
            Me.XrLabel20 = New DevExpress.XtraReports.UI.XRLabel()
            Me.XrLabel21 = New DevExpress.XtraReports.UI.XRLabel()
            Me.XrLabel1.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
            Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
            Me.XrLabel1.Name = "XrLabel1"
            Me.XrLabel1.SizeF = New System.Drawing.SizeF(727.0!, 25.0!)
            Me.XrLabel1.Text = "Manifest"
            Me.XrLabel2.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ManifestID", "Manifest No: {0}")})
            Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 30.0!)
            Me.XrLabel2.Name = "XrLabel2"
            Me.XrLabel2.SizeF = New System.Drawing.SizeF(300.0!, 18.0!)
            Me.XrLabel3.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ManifestTS", "Date: {0:dd/MM/yyyy HH:mm}")})
            Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(300.0!, 30.0!)
            Me.XrLabel3.Name = "XrLabel3"
            Me.XrLabel3.SizeF = New System.Drawing.SizeF(427.0!, 18.0!)
            Me.XrLabel4.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ShipperAccountNumber", "Account: {0}")})
            Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 50.0!)
            Me.XrLabel4.Name = "XrLabel4"
            Me.XrLabel4.SizeF = New System.Drawing.SizeF(300.0!, 18.0!)
            Me.XrLabel5.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ShipperCompany")})
            Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(300.0!, 50.0!)
            Me.XrLabel5.Name = "XrLabel5"
            Me.XrLabel5.SizeF = New System.Drawing.SizeF(427.0!, 18.0!)
            Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 75.0!)
            Me.XrLabel6.Name = "XrLabel6"
            Me.XrLabel6.SizeF = New System.Drawing.SizeF(100.0!, 18.0!)
            Me.XrLabel6.Text = "Waybill"
            Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(100.0!, 75.0!)
            Me.XrLabel7.Name = "XrLabel7"
            Me.XrLabel7.SizeF = New System.Drawing.SizeF(80.0!, 18.0!)
            Me.XrLabel7.Text = "Date"
            Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(180.0!, 75.0!)
            Me.XrLabel8.Name = "XrLabel8"
            Me.XrLabel8.SizeF = New System.Drawing.SizeF(170.0!, 18.0!)
            Me.XrLabel8.Text = "Receiver"
            Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(350.0!, 75.0!)
            Me.XrLabel9.Name = "XrLabel9"
            Me.XrLabel9.SizeF = New System.Drawing.SizeF(110.0!, 18.0!)
            Me.XrLabel9.Text = "City"
            Me.XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(460.0!, 75.0!)
            Me.XrLabel10.Name = "XrLabel10"
            Me.XrLabel10.SizeF = New System.Drawing.SizeF(50.0!, 18.0!)
            Me.XrLabel10.Text = "Dest"
            Me.XrLabel11.LocationFloat = New DevExpress.Utils.PointFloat(510.0!, 75.0!)
            Me.XrLabel11.Name = "XrLabel11"
            Me.XrLabel11.SizeF = New System.Drawing.SizeF(50.0!, 18.0!)
            Me.XrLabel11.Text = "Pieces"
            Me.XrLabel12.LocationFloat = New DevExpress.Utils.PointFloat(560.0!, 75.0!)
            Me.XrLabel12.Name = "XrLabel12"
            Me.XrLabel12.SizeF = New System.Drawing.SizeF(70.0!, 18.0!)
            Me.XrLabel12.Text = "Weight"
            Me.XrLabel13.LocationFloat = New DevExpress.Utils.PointFloat(630.0!, 75.0!)
            Me.XrLabel13.Name = "XrLabel13"
            Me.XrLabel13.SizeF = New System.Drawing.SizeF(97.0!, 18.0!)
            Me.XrLabel13.Text = "COD"
            Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel1, Me.XrLabel2, Me.XrLabel3, Me.XrLabel4, Me.XrLabel5, Me.XrLabel6, Me.XrLabel7, Me.XrLabel8, Me.XrLabel9, Me.XrLabel10, Me.XrLabel11, Me.XrLabel12, Me.XrLabel13})
            Me.ReportHeader.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
            Me.ReportHeader.HeightF = 95.0!
            Me.ReportHeader.Name = "ReportHeader"
            Me.XrLabel14.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "WaybillNumber")})
            Me.XrLabel14.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
            Me.XrLabel14.Name = "XrLabel14"
            Me.XrLabel14.SizeF = New System.Drawing.SizeF(100.0!, 18.0!)
            Me.XrLabel15.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ShipmentDate", "{0:dd/MM/yyyy}")})
            Me.XrLabel15.LocationFloat = New DevExpress.Utils.PointFloat(100.0!, 0.0!)
            Me.XrLabel15.Name = "XrLabel15"
            Me.XrLabel15.SizeF = New System.Drawing.SizeF(80.0!, 18.0!)
            Me.XrLabel16.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "RecipientName")})
            Me.XrLabel16.LocationFloat = New DevExpress.Utils.PointFloat(180.0!, 0.0!)
            Me.XrLabel16.Name = "XrLabel16"
            Me.XrLabel16.SizeF = New System.Drawing.SizeF(170.0!, 18.0!)
            Me.XrLabel17.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "RecipientCity")})
            Me.XrLabel17.LocationFloat = New DevExpress.Utils.PointFloat(350.0!, 0.0!)
            Me.XrLabel17.Name = "XrLabel17"
            Me.XrLabel17.SizeF = New System.Drawing.SizeF(110.0!, 18.0!)
            Me.XrLabel18.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "DestinationCode")})
            Me.XrLabel18.LocationFloat = New DevExpress.Utils.PointFloat(460.0!, 0.0!)
            Me.XrLabel18.Name = "XrLabel18"
            Me.XrLabel18.SizeF = New System.Drawing.SizeF(50.0!, 18.0!)
            Me.XrLabel19.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "NumberOfPieces")})
            Me.XrLabel19.LocationFloat = New DevExpress.Utils.PointFloat(510.0!, 0.0!)
            Me.XrLabel19.Name = "XrLabel19"
            Me.XrLabel19.SizeF = New System.Drawing.SizeF(50.0!, 18.0!)
            Me.XrLabel20.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ShipmentWeight")})
            Me.XrLabel20.LocationFloat = New DevExpress.Utils.PointFloat(560.0!, 0.0!)
            Me.XrLabel20.Name = "XrLabel20"
            Me.XrLabel20.SizeF = New System.Drawing.SizeF(70.0!, 18.0!)
            Me.XrLabel21.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "CODValue")})
            Me.XrLabel21.LocationFloat = New DevExpress.Utils.PointFloat(630.0!, 0.0!)
            Me.XrLabel21.Name = "XrLabel21"
            Me.XrLabel21.SizeF = New System.Drawing.SizeF(97.0!, 18.0!)
            Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel14, Me.XrLabel15, Me.XrLabel16, Me.XrLabel17, Me.XrLabel18, Me.XrLabel19, Me.XrLabel20, Me.XrLabel21})
            Me.Detail.Font = New System.Drawing.Font("Arial", 8.0!)
            Me.Detail.HeightF = 18.0!
            Me.Detail.Name = "Detail"
            Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.ReportHeader, Me.Detail})
            Me.Margins = New System.Drawing.Printing.Margins(50, 50, 50, 50)
            Me.PageHeight = 1169
            Me.PageWidth = 827
            Me.PaperKind = System.Drawing.Printing.PaperKind.A4
            Me.Version = "15.2"
        End Sub

    End Class
End Namespace
