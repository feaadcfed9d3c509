Imports DevExpress.XtraReports.UI

Partial Public Class AWBLaserletter
    Inherits DevExpress.XtraReports.UI.XtraReport

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        '
        'Field72
        '
        Me.Field72.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "NumberOfPieces")})
        Me.Field72.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Field72.ForeColor = System.Drawing.Color.Black
        Me.Field72.LocationFloat = New DevExpress.Utils.PointFloat(424.0!, 130.0!)
        Me.Field72.Name = "Field72"
        Me.Field72.SizeF = New System.Drawing.SizeF(62.0!, 15.0!)
        Me.Field72.Text = "Field72"
        Me.Field72.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'Field74
        '
        Me.Field74.BackColor = System.Drawing.Color.White
        Me.Field74.BorderColor = System.Drawing.Color.Black
        Me.Field74.CanGrow = False
        Me.Field74.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "CustomsValue")})
        Me.Field74.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Field74.ForeColor = System.Drawing.Color.Black
        Me.Field74.LocationFloat = New DevExpress.Utils.PointFloat(669.9999!, 176.0!)
        Me.Field74.Name = "Field74"
        Me.Field74.SizeF = New System.Drawing.SizeF(52.0!, 15.0!)
        Me.Field74.Text = "Field74"
        Me.Field74.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'Field75
        '
        Me.Field75.BackColor = System.Drawing.Color.White
        Me.Field75.BorderColor = System.Drawing.Color.Black
        Me.Field75.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "CustomsCurrency")})
        Me.Field75.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Field75.ForeColor = System.Drawing.Color.Black
        Me.Field75.LocationFloat = New DevExpress.Utils.PointFloat(750.0!, 176.0!)
        Me.Field75.Name = "Field75"
        Me.Field75.SizeF = New System.Drawing.SizeF(41.0!, 15.0!)
        Me.Field75.Text = "Field75"
        Me.Field75.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'Field76
        '
        Me.Field76.BackColor = System.Drawing.Color.White
        Me.Field76.BorderColor = System.Drawing.Color.Black
        Me.Field76.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "DescriptionOfGoods")})
        Me.Field76.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Field76.ForeColor = System.Drawing.Color.Black
        Me.Field76.LocationFloat = New DevExpress.Utils.PointFloat(422.0!, 161.0!)
        Me.Field76.Name = "Field76"
        Me.Field76.SizeF = New System.Drawing.SizeF(229.0!, 16.0!)
        Me.Field76.StylePriority.UseFont = False
        Me.Field76.Text = "Field76"
        Me.Field76.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Field81
        '
        Me.Field81.BackColor = System.Drawing.Color.White
        Me.Field81.BorderColor = System.Drawing.Color.Black
        Me.Field81.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ShipmentDate", "{0:M/d/yyyy}")})
        Me.Field81.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Field81.ForeColor = System.Drawing.Color.Black
        Me.Field81.LocationFloat = New DevExpress.Utils.PointFloat(256.0!, 480.9999!)
        Me.Field81.Name = "Field81"
        Me.Field81.SizeF = New System.Drawing.SizeF(70.08331!, 14.0!)
        Me.Field81.StylePriority.UseFont = False
        Me.Field81.Text = "Field81"
        Me.Field81.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Field86
        '
        Me.Field86.BackColor = System.Drawing.Color.White
        Me.Field86.BorderColor = System.Drawing.Color.Black
        Me.Field86.CanGrow = False
        Me.Field86.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Field86.ForeColor = System.Drawing.Color.Black
        Me.Field86.LocationFloat = New DevExpress.Utils.PointFloat(426.0001!, 381.0!)
        Me.Field86.Name = "Field86"
        Me.Field86.SizeF = New System.Drawing.SizeF(14.0!, 11.0!)
        Me.Field86.Text = "Untranslated"
        Me.Field86.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'Field5
        '
        Me.Field5.BackColor = System.Drawing.Color.White
        Me.Field5.BorderColor = System.Drawing.Color.Black
        Me.Field5.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "OriginCode")})
        Me.Field5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Field5.ForeColor = System.Drawing.Color.Black
        Me.Field5.LocationFloat = New DevExpress.Utils.PointFloat(427.0!, 74.00001!)
        Me.Field5.Name = "Field5"
        Me.Field5.SizeF = New System.Drawing.SizeF(44.0!, 14.99999!)
        Me.Field5.Text = "Field5"
        Me.Field5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'Field1
        '
        Me.Field1.BackColor = System.Drawing.Color.White
        Me.Field1.BorderColor = System.Drawing.Color.Black
        Me.Field1.CanGrow = False
        Me.Field1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "CODValue")})
        Me.Field1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Field1.ForeColor = System.Drawing.Color.Black
        Me.Field1.LocationFloat = New DevExpress.Utils.PointFloat(696.0!, 442.0001!)
        Me.Field1.Name = "Field1"
        Me.Field1.SizeF = New System.Drawing.SizeF(92.0!, 11.0!)
        Me.Field1.StylePriority.UseFont = False
        Me.Field1.Text = "Field1"
        Me.Field1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        Me.Field1.Visible = False
        '
        'Field2
        '
        Me.Field2.BackColor = System.Drawing.Color.White
        Me.Field2.BorderColor = System.Drawing.Color.Black
        Me.Field2.CanGrow = False
        Me.Field2.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "DestinationCode")})
        Me.Field2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Field2.ForeColor = System.Drawing.Color.Black
        Me.Field2.LocationFloat = New DevExpress.Utils.PointFloat(477.0!, 74.00001!)
        Me.Field2.Name = "Field2"
        Me.Field2.SizeF = New System.Drawing.SizeF(46.0!, 14.99999!)
        Me.Field2.Text = "Field2"
        Me.Field2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'ProbuctGroup1
        '
        Me.ProbuctGroup1.BackColor = System.Drawing.Color.Silver
        Me.ProbuctGroup1.BorderColor = System.Drawing.Color.Black
        Me.ProbuctGroup1.CanGrow = False
        Me.ProbuctGroup1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ProductGroup")})
        Me.ProbuctGroup1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ProbuctGroup1.ForeColor = System.Drawing.Color.Black
        Me.ProbuctGroup1.LocationFloat = New DevExpress.Utils.PointFloat(425.0!, 222.0!)
        Me.ProbuctGroup1.Name = "ProbuctGroup1"
        Me.ProbuctGroup1.SizeF = New System.Drawing.SizeF(62.0!, 16.0!)
        Me.ProbuctGroup1.StylePriority.UseBackColor = False
        Me.ProbuctGroup1.Text = "ProbuctGroup1"
        Me.ProbuctGroup1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'Line2
        '
        Me.Line2.BackColor = System.Drawing.Color.White
        Me.Line2.BorderColor = System.Drawing.Color.Gray
        Me.Line2.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.Line2.ForeColor = System.Drawing.Color.Gray
        Me.Line2.LocationFloat = New DevExpress.Utils.PointFloat(23.0!, 89.0!)
        Me.Line2.Name = "Line2"
        Me.Line2.SizeF = New System.Drawing.SizeF(395.0!, 3.000008!)
        '
        'Line3
        '
        Me.Line3.BackColor = System.Drawing.Color.White
        Me.Line3.BorderColor = System.Drawing.Color.Gray
        Me.Line3.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.Line3.ForeColor = System.Drawing.Color.Gray
        Me.Line3.LocationFloat = New DevExpress.Utils.PointFloat(23.0!, 124.0!)
        Me.Line3.Name = "Line3"
        Me.Line3.SizeF = New System.Drawing.SizeF(397.0!, 2.083336!)
        '
        'Line4
        '
        Me.Line4.BackColor = System.Drawing.Color.White
        Me.Line4.BorderColor = System.Drawing.Color.Gray
        Me.Line4.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.Line4.ForeColor = System.Drawing.Color.Gray
        Me.Line4.LocationFloat = New DevExpress.Utils.PointFloat(23.0!, 148.0!)
        Me.Line4.Name = "Line4"
        Me.Line4.SizeF = New System.Drawing.SizeF(394.0!, 2.0!)
        '
        'Line11
        '
        Me.Line11.BackColor = System.Drawing.Color.White
        Me.Line11.BorderColor = System.Drawing.Color.Gray
        Me.Line11.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.Line11.ForeColor = System.Drawing.Color.Gray
        Me.Line11.LocationFloat = New DevExpress.Utils.PointFloat(23.0!, 196.0!)
        Me.Line11.Name = "Line11"
        Me.Line11.SizeF = New System.Drawing.SizeF(394.0!, 2.0!)
        '
        'Line12
        '
        Me.Line12.BackColor = System.Drawing.Color.White
        Me.Line12.BorderColor = System.Drawing.Color.Gray
        Me.Line12.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.Line12.ForeColor = System.Drawing.Color.Gray
        Me.Line12.LocationFloat = New DevExpress.Utils.PointFloat(23.0!, 222.0!)
        Me.Line12.Name = "Line12"
        Me.Line12.SizeF = New System.Drawing.SizeF(394.0!, 2.0!)
        '
        'Line13
        '
        Me.Line13.BackColor = System.Drawing.Color.White
        Me.Line13.BorderColor = System.Drawing.Color.Gray
        Me.Line13.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.Line13.ForeColor = System.Drawing.Color.Gray
        Me.Line13.LocationFloat = New DevExpress.Utils.PointFloat(23.0!, 282.9167!)
        Me.Line13.Name = "Line13"
        Me.Line13.SizeF = New System.Drawing.SizeF(397.0!, 2.083313!)
        '
        'Line14
        '
        Me.Line14.BackColor = System.Drawing.Color.White
        Me.Line14.BorderColor = System.Drawing.Color.Gray
        Me.Line14.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.Line14.ForeColor = System.Drawing.Color.Gray
        Me.Line14.LocationFloat = New DevExpress.Utils.PointFloat(23.0!, 314.0001!)
        Me.Line14.Name = "Line14"
        Me.Line14.SizeF = New System.Drawing.SizeF(394.0!, 2.0!)
        '
        'Line15
        '
        Me.Line15.BackColor = System.Drawing.Color.White
        Me.Line15.BorderColor = System.Drawing.Color.Gray
        Me.Line15.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.Line15.ForeColor = System.Drawing.Color.Gray
        Me.Line15.LocationFloat = New DevExpress.Utils.PointFloat(23.0!, 340.0001!)
        Me.Line15.Name = "Line15"
        Me.Line15.SizeF = New System.Drawing.SizeF(394.0!, 2.0!)
        '
        'Line16
        '
        Me.Line16.BackColor = System.Drawing.Color.White
        Me.Line16.BorderColor = System.Drawing.Color.Gray
        Me.Line16.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.Line16.ForeColor = System.Drawing.Color.Gray
        Me.Line16.LocationFloat = New DevExpress.Utils.PointFloat(23.0!, 381.0!)
        Me.Line16.Name = "Line16"
        Me.Line16.SizeF = New System.Drawing.SizeF(394.0!, 2.0!)
        '
        'Line17
        '
        Me.Line17.BackColor = System.Drawing.Color.White
        Me.Line17.BorderColor = System.Drawing.Color.Gray
        Me.Line17.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.Line17.ForeColor = System.Drawing.Color.Gray
        Me.Line17.LocationFloat = New DevExpress.Utils.PointFloat(23.0!, 408.0!)
        Me.Line17.Name = "Line17"
        Me.Line17.SizeF = New System.Drawing.SizeF(394.0!, 2.0!)
        '
        'Line18
        '
        Me.Line18.BackColor = System.Drawing.Color.White
        Me.Line18.BorderColor = System.Drawing.Color.Gray
        Me.Line18.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.Line18.ForeColor = System.Drawing.Color.Gray
        Me.Line18.LocationFloat = New DevExpress.Utils.PointFloat(418.0!, 147.0!)
        Me.Line18.Name = "Line18"
        Me.Line18.SizeF = New System.Drawing.SizeF(379.0!, 2.0!)
        '
        'Line21
        '
        Me.Line21.BackColor = System.Drawing.Color.White
        Me.Line21.BorderColor = System.Drawing.Color.Gray
        Me.Line21.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.Line21.ForeColor = System.Drawing.Color.Gray
        Me.Line21.LocationFloat = New DevExpress.Utils.PointFloat(419.0!, 250.0!)
        Me.Line21.Name = "Line21"
        Me.Line21.SizeF = New System.Drawing.SizeF(188.0!, 2.083328!)
        '
        'Line23
        '
        Me.Line23.BackColor = System.Drawing.Color.White
        Me.Line23.BorderColor = System.Drawing.Color.Gray
        Me.Line23.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.Line23.ForeColor = System.Drawing.Color.Gray
        Me.Line23.LocationFloat = New DevExpress.Utils.PointFloat(474.9999!, 405.0!)
        Me.Line23.Name = "Line23"
        Me.Line23.SizeF = New System.Drawing.SizeF(121.0!, 2.0!)
        '
        'Line24
        '
        Me.Line24.BackColor = System.Drawing.Color.White
        Me.Line24.BorderColor = System.Drawing.Color.Gray
        Me.Line24.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.Line24.ForeColor = System.Drawing.Color.Gray
        Me.Line24.LocationFloat = New DevExpress.Utils.PointFloat(496.0!, 436.0!)
        Me.Line24.Name = "Line24"
        Me.Line24.SizeF = New System.Drawing.SizeF(100.0!, 2.0!)
        '
        'Line25
        '
        Me.Line25.BackColor = System.Drawing.Color.White
        Me.Line25.BorderColor = System.Drawing.Color.Gray
        Me.Line25.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.Line25.ForeColor = System.Drawing.Color.Gray
        Me.Line25.LocationFloat = New DevExpress.Utils.PointFloat(519.0!, 452.0!)
        Me.Line25.Name = "Line25"
        Me.Line25.SizeF = New System.Drawing.SizeF(77.0!, 2.0!)
        '
        'Line26
        '
        Me.Line26.BackColor = System.Drawing.Color.White
        Me.Line26.BorderColor = System.Drawing.Color.Gray
        Me.Line26.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.Line26.ForeColor = System.Drawing.Color.Gray
        Me.Line26.LocationFloat = New DevExpress.Utils.PointFloat(532.9999!, 467.9999!)
        Me.Line26.Name = "Line26"
        Me.Line26.SizeF = New System.Drawing.SizeF(63.0!, 2.0!)
        '
        'Line27
        '
        Me.Line27.BackColor = System.Drawing.Color.White
        Me.Line27.BorderColor = System.Drawing.Color.Gray
        Me.Line27.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.Line27.ForeColor = System.Drawing.Color.Gray
        Me.Line27.LocationFloat = New DevExpress.Utils.PointFloat(687.0!, 367.0001!)
        Me.Line27.Name = "Line27"
        Me.Line27.SizeF = New System.Drawing.SizeF(100.0!, 2.0!)
        '
        'Line28
        '
        Me.Line28.BackColor = System.Drawing.Color.White
        Me.Line28.BorderColor = System.Drawing.Color.Gray
        Me.Line28.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.Line28.ForeColor = System.Drawing.Color.Gray
        Me.Line28.LocationFloat = New DevExpress.Utils.PointFloat(687.0!, 440.0001!)
        Me.Line28.Name = "Line28"
        Me.Line28.SizeF = New System.Drawing.SizeF(98.0!, 2.0!)
        '
        'Line29
        '
        Me.Line29.BackColor = System.Drawing.Color.White
        Me.Line29.BorderColor = System.Drawing.Color.Gray
        Me.Line29.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.Line29.ForeColor = System.Drawing.Color.Gray
        Me.Line29.LocationFloat = New DevExpress.Utils.PointFloat(687.0!, 475.0!)
        Me.Line29.Name = "Line29"
        Me.Line29.SizeF = New System.Drawing.SizeF(108.0!, 2.0!)
        '
        'Line38
        '
        Me.Line38.BackColor = System.Drawing.Color.White
        Me.Line38.BorderColor = System.Drawing.Color.Gray
        Me.Line38.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.Line38.ForeColor = System.Drawing.Color.Gray
        Me.Line38.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        Me.Line38.LocationFloat = New DevExpress.Utils.PointFloat(487.9166!, 115.0!)
        Me.Line38.Name = "Line38"
        Me.Line38.SizeF = New System.Drawing.SizeF(2.083344!, 33.00002!)
        '
        'Line39
        '
        Me.Line39.BackColor = System.Drawing.Color.White
        Me.Line39.BorderColor = System.Drawing.Color.Gray
        Me.Line39.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.Line39.ForeColor = System.Drawing.Color.Gray
        Me.Line39.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        Me.Line39.LocationFloat = New DevExpress.Utils.PointFloat(472.8332!, 57.08335!)
        Me.Line39.Name = "Line39"
        Me.Line39.SizeF = New System.Drawing.SizeF(2.166748!, 46.91668!)
        '
        'Line40
        '
        Me.Line40.BackColor = System.Drawing.Color.White
        Me.Line40.BorderColor = System.Drawing.Color.Gray
        Me.Line40.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.Line40.ForeColor = System.Drawing.Color.Gray
        Me.Line40.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        Me.Line40.LocationFloat = New DevExpress.Utils.PointFloat(654.0!, 115.0!)
        Me.Line40.Name = "Line40"
        Me.Line40.SizeF = New System.Drawing.SizeF(2.0!, 78.00003!)
        '
        'Box38
        '
        Me.Box38.BackColor = System.Drawing.Color.White
        Me.Box38.BorderColor = System.Drawing.Color.Gray
        Me.Box38.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Box38.LocationFloat = New DevExpress.Utils.PointFloat(435.0!, 360.0001!)
        Me.Box38.Name = "Box38"
        Me.Box38.SizeF = New System.Drawing.SizeF(9.0!, 9.0!)
        Me.Box38.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Line48
        '
        Me.Line48.BackColor = System.Drawing.Color.White
        Me.Line48.BorderColor = System.Drawing.Color.Gray
        Me.Line48.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.Line48.ForeColor = System.Drawing.Color.Gray
        Me.Line48.LocationFloat = New DevExpress.Utils.PointFloat(691.0001!, 455.0!)
        Me.Line48.Name = "Line48"
        Me.Line48.SizeF = New System.Drawing.SizeF(96.0!, 2.0!)
        '
        'CODCurrency1
        '
        Me.CODCurrency1.BackColor = System.Drawing.Color.White
        Me.CODCurrency1.BorderColor = System.Drawing.Color.Black
        Me.CODCurrency1.CanGrow = False
        Me.CODCurrency1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "CODCurrency")})
        Me.CODCurrency1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CODCurrency1.ForeColor = System.Drawing.Color.Black
        Me.CODCurrency1.LocationFloat = New DevExpress.Utils.PointFloat(696.0001!, 457.0!)
        Me.CODCurrency1.Name = "CODCurrency1"
        Me.CODCurrency1.SizeF = New System.Drawing.SizeF(91.0!, 15.0!)
        Me.CODCurrency1.StylePriority.UseFont = False
        Me.CODCurrency1.Text = "CODCurrency1"
        Me.CODCurrency1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        Me.CODCurrency1.Visible = False
        '
        'Line49
        '
        Me.Line49.BackColor = System.Drawing.Color.White
        Me.Line49.BorderColor = System.Drawing.Color.Silver
        Me.Line49.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.Line49.ForeColor = System.Drawing.Color.Silver
        Me.Line49.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        Me.Line49.LineWidth = 2
        Me.Line49.LocationFloat = New DevExpress.Utils.PointFloat(418.0!, 54.99999!)
        Me.Line49.Name = "Line49"
        Me.Line49.SizeF = New System.Drawing.SizeF(2.083344!, 495.0001!)
        '
        'Line50
        '
        Me.Line50.BackColor = System.Drawing.Color.White
        Me.Line50.BorderColor = System.Drawing.Color.Silver
        Me.Line50.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.Line50.ForeColor = System.Drawing.Color.Silver
        Me.Line50.LineWidth = 2
        Me.Line50.LocationFloat = New DevExpress.Utils.PointFloat(418.0!, 55.0!)
        Me.Line50.Name = "Line50"
        Me.Line50.SizeF = New System.Drawing.SizeF(109.0!, 2.083332!)
        '
        'Line51
        '
        Me.Line51.BackColor = System.Drawing.Color.White
        Me.Line51.BorderColor = System.Drawing.Color.Silver
        Me.Line51.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.Line51.ForeColor = System.Drawing.Color.Silver
        Me.Line51.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        Me.Line51.LineWidth = 2
        Me.Line51.LocationFloat = New DevExpress.Utils.PointFloat(526.0!, 54.99999!)
        Me.Line51.Name = "Line51"
        Me.Line51.SizeF = New System.Drawing.SizeF(2.083313!, 48.99998!)
        '
        'Line52
        '
        Me.Line52.BackColor = System.Drawing.Color.White
        Me.Line52.BorderColor = System.Drawing.Color.Silver
        Me.Line52.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.Line52.ForeColor = System.Drawing.Color.Silver
        Me.Line52.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        Me.Line52.LineWidth = 2
        Me.Line52.LocationFloat = New DevExpress.Utils.PointFloat(797.9167!, 104.0!)
        Me.Line52.Name = "Line52"
        Me.Line52.SizeF = New System.Drawing.SizeF(2.086548!, 487.0001!)
        '
        'Line53
        '
        Me.Line53.BackColor = System.Drawing.Color.White
        Me.Line53.BorderColor = System.Drawing.Color.Silver
        Me.Line53.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.Line53.ForeColor = System.Drawing.Color.Silver
        Me.Line53.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        Me.Line53.LineWidth = 2
        Me.Line53.LocationFloat = New DevExpress.Utils.PointFloat(603.0!, 292.0!)
        Me.Line53.Name = "Line53"
        Me.Line53.SizeF = New System.Drawing.SizeF(2.083313!, 188.9999!)
        '
        'Line54
        '
        Me.Line54.BackColor = System.Drawing.Color.White
        Me.Line54.BorderColor = System.Drawing.Color.Silver
        Me.Line54.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.Line54.ForeColor = System.Drawing.Color.Silver
        Me.Line54.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        Me.Line54.LineWidth = 2
        Me.Line54.LocationFloat = New DevExpress.Utils.PointFloat(23.0!, 56.00001!)
        Me.Line54.Name = "Line54"
        Me.Line54.SizeF = New System.Drawing.SizeF(2.083334!, 494.0!)
        '
        'Text6
        '
        Me.Text6.BackColor = System.Drawing.Color.Silver
        Me.Text6.BorderColor = System.Drawing.Color.Black
        Me.Text6.CanGrow = False
        Me.Text6.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Bold)
        Me.Text6.ForeColor = System.Drawing.Color.Red
        Me.Text6.LocationFloat = New DevExpress.Utils.PointFloat(32.0!, 56.00001!)
        Me.Text6.Name = "Text6"
        Me.Text6.SizeF = New System.Drawing.SizeF(103.9583!, 9.0!)
        Me.Text6.StylePriority.UseBackColor = False
        Me.Text6.Text = "1 FROM (SHIPPER)"
        Me.Text6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text7
        '
        Me.Text7.BackColor = System.Drawing.Color.Silver
        Me.Text7.BorderColor = System.Drawing.Color.Black
        Me.Text7.CanGrow = False
        Me.Text7.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Bold)
        Me.Text7.ForeColor = System.Drawing.Color.Red
        Me.Text7.LocationFloat = New DevExpress.Utils.PointFloat(32.0!, 250.0!)
        Me.Text7.Name = "Text7"
        Me.Text7.SizeF = New System.Drawing.SizeF(103.9583!, 12.0!)
        Me.Text7.StylePriority.UseBackColor = False
        Me.Text7.Text = "2 TO (Receiver)"
        Me.Text7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text8
        '
        Me.Text8.BackColor = System.Drawing.Color.Silver
        Me.Text8.BorderColor = System.Drawing.Color.Black
        Me.Text8.CanGrow = False
        Me.Text8.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Bold)
        Me.Text8.ForeColor = System.Drawing.Color.Red
        Me.Text8.LocationFloat = New DevExpress.Utils.PointFloat(25.08333!, 440.0001!)
        Me.Text8.Name = "Text8"
        Me.Text8.SizeF = New System.Drawing.SizeF(208.0833!, 10.99994!)
        Me.Text8.StylePriority.UseBackColor = False
        Me.Text8.Text = "3 SHIPPER'S SIGNTURE & AUTHORIZATION"
        Me.Text8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text9
        '
        Me.Text9.BackColor = System.Drawing.Color.Silver
        Me.Text9.BorderColor = System.Drawing.Color.Black
        Me.Text9.CanGrow = False
        Me.Text9.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Bold)
        Me.Text9.ForeColor = System.Drawing.Color.Red
        Me.Text9.LocationFloat = New DevExpress.Utils.PointFloat(424.0!, 105.0!)
        Me.Text9.Name = "Text9"
        Me.Text9.SizeF = New System.Drawing.SizeF(145.0!, 9.000008!)
        Me.Text9.StylePriority.UseBackColor = False
        Me.Text9.Text = "4 SHIPMENT INFORMATION"
        Me.Text9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text10
        '
        Me.Text10.BackColor = System.Drawing.Color.Silver
        Me.Text10.BorderColor = System.Drawing.Color.Black
        Me.Text10.CanGrow = False
        Me.Text10.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Bold)
        Me.Text10.ForeColor = System.Drawing.Color.Red
        Me.Text10.LocationFloat = New DevExpress.Utils.PointFloat(421.0!, 195.0!)
        Me.Text10.Name = "Text10"
        Me.Text10.SizeF = New System.Drawing.SizeF(186.0!, 16.16658!)
        Me.Text10.StylePriority.UseBackColor = False
        Me.Text10.StylePriority.UseTextAlignment = False
        Me.Text10.Text = "5 SERVICES"
        Me.Text10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text11
        '
        Me.Text11.BackColor = System.Drawing.Color.Silver
        Me.Text11.BorderColor = System.Drawing.Color.Black
        Me.Text11.CanGrow = False
        Me.Text11.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Bold)
        Me.Text11.ForeColor = System.Drawing.Color.Red
        Me.Text11.LocationFloat = New DevExpress.Utils.PointFloat(421.0!, 282.0!)
        Me.Text11.Name = "Text11"
        Me.Text11.SizeF = New System.Drawing.SizeF(186.0!, 9.999969!)
        Me.Text11.StylePriority.UseBackColor = False
        Me.Text11.Text = "6 TRANSPORTATION CHARGES"
        Me.Text11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text12
        '
        Me.Text12.BackColor = System.Drawing.Color.Silver
        Me.Text12.BorderColor = System.Drawing.Color.Black
        Me.Text12.CanGrow = False
        Me.Text12.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Bold)
        Me.Text12.ForeColor = System.Drawing.Color.Red
        Me.Text12.LocationFloat = New DevExpress.Utils.PointFloat(609.0!, 283.0!)
        Me.Text12.Name = "Text12"
        Me.Text12.SizeF = New System.Drawing.SizeF(122.0!, 8.999969!)
        Me.Text12.StylePriority.UseBackColor = False
        Me.Text12.Text = "7 DUTIES AND TAXES"
        Me.Text12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text13
        '
        Me.Text13.BackColor = System.Drawing.Color.Silver
        Me.Text13.BorderColor = System.Drawing.Color.Black
        Me.Text13.CanGrow = False
        Me.Text13.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Bold)
        Me.Text13.ForeColor = System.Drawing.Color.Red
        Me.Text13.LocationFloat = New DevExpress.Utils.PointFloat(608.9999!, 373.0!)
        Me.Text13.Name = "Text13"
        Me.Text13.SizeF = New System.Drawing.SizeF(113.0!, 9.000031!)
        Me.Text13.StylePriority.UseBackColor = False
        Me.Text13.Text = "8 COST OF GOODS"
        Me.Text13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text14
        '
        Me.Text14.BackColor = System.Drawing.Color.Silver
        Me.Text14.BorderColor = System.Drawing.Color.Black
        Me.Text14.CanGrow = False
        Me.Text14.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Bold)
        Me.Text14.ForeColor = System.Drawing.Color.Red
        Me.Text14.LocationFloat = New DevExpress.Utils.PointFloat(428.0!, 479.0001!)
        Me.Text14.Name = "Text14"
        Me.Text14.SizeF = New System.Drawing.SizeF(131.0!, 11.99994!)
        Me.Text14.StylePriority.UseBackColor = False
        Me.Text14.Text = "9 RECEIVER SIGNATURE"
        Me.Text14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Line55
        '
        Me.Line55.BackColor = System.Drawing.Color.White
        Me.Line55.BorderColor = System.Drawing.Color.Gray
        Me.Line55.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.Line55.ForeColor = System.Drawing.Color.Gray
        Me.Line55.LocationFloat = New DevExpress.Utils.PointFloat(420.0!, 530.0001!)
        Me.Line55.Name = "Line55"
        Me.Line55.SizeF = New System.Drawing.SizeF(378.0!, 2.0!)
        '
        'Box3
        '
        Me.Box3.BackColor = System.Drawing.Color.White
        Me.Box3.BorderColor = System.Drawing.Color.Gray
        Me.Box3.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Box3.LocationFloat = New DevExpress.Utils.PointFloat(430.0!, 383.0!)
        Me.Box3.Name = "Box3"
        Me.Box3.SizeF = New System.Drawing.SizeF(9.0!, 9.0!)
        Me.Box3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Box61
        '
        Me.Box61.BackColor = System.Drawing.Color.White
        Me.Box61.BorderColor = System.Drawing.Color.Gray
        Me.Box61.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Box61.LocationFloat = New DevExpress.Utils.PointFloat(427.0!, 414.0!)
        Me.Box61.Name = "Box61"
        Me.Box61.SizeF = New System.Drawing.SizeF(9.0!, 9.0!)
        Me.Box61.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Box64
        '
        Me.Box64.BackColor = System.Drawing.Color.White
        Me.Box64.BorderColor = System.Drawing.Color.Gray
        Me.Box64.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Box64.LocationFloat = New DevExpress.Utils.PointFloat(618.0!, 308.0002!)
        Me.Box64.Name = "Box64"
        Me.Box64.SizeF = New System.Drawing.SizeF(8.0!, 8.0!)
        Me.Box64.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Box65
        '
        Me.Box65.BackColor = System.Drawing.Color.White
        Me.Box65.BorderColor = System.Drawing.Color.Gray
        Me.Box65.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Box65.LocationFloat = New DevExpress.Utils.PointFloat(618.0!, 329.0!)
        Me.Box65.Name = "Box65"
        Me.Box65.SizeF = New System.Drawing.SizeF(8.0!, 8.0!)
        Me.Box65.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Box66
        '
        Me.Box66.BackColor = System.Drawing.Color.White
        Me.Box66.BorderColor = System.Drawing.Color.Gray
        Me.Box66.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Box66.LocationFloat = New DevExpress.Utils.PointFloat(618.0!, 347.0!)
        Me.Box66.Name = "Box66"
        Me.Box66.SizeF = New System.Drawing.SizeF(8.0!, 8.0!)
        Me.Box66.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Box63
        '
        Me.Box63.BackColor = System.Drawing.Color.White
        Me.Box63.BorderColor = System.Drawing.Color.Gray
        Me.Box63.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Box63.LocationFloat = New DevExpress.Utils.PointFloat(613.0001!, 405.0!)
        Me.Box63.Name = "Box63"
        Me.Box63.SizeF = New System.Drawing.SizeF(8.0!, 8.0!)
        Me.Box63.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Box62
        '
        Me.Box62.BackColor = System.Drawing.Color.White
        Me.Box62.BorderColor = System.Drawing.Color.Gray
        Me.Box62.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Box62.LocationFloat = New DevExpress.Utils.PointFloat(613.0001!, 419.0!)
        Me.Box62.Name = "Box62"
        Me.Box62.SizeF = New System.Drawing.SizeF(8.0!, 8.0!)
        Me.Box62.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text15
        '
        Me.Text15.BackColor = System.Drawing.Color.White
        Me.Text15.BorderColor = System.Drawing.Color.Black
        Me.Text15.CanGrow = False
        Me.Text15.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text15.ForeColor = System.Drawing.Color.Black
        Me.Text15.LocationFloat = New DevExpress.Utils.PointFloat(32.0!, 65.00002!)
        Me.Text15.Name = "Text15"
        Me.Text15.SizeF = New System.Drawing.SizeF(79.99999!, 12.0!)
        Me.Text15.Text = "Shipper's Account No"
        Me.Text15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text16
        '
        Me.Text16.BackColor = System.Drawing.Color.White
        Me.Text16.BorderColor = System.Drawing.Color.Black
        Me.Text16.CanGrow = False
        Me.Text16.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text16.ForeColor = System.Drawing.Color.Black
        Me.Text16.LocationFloat = New DevExpress.Utils.PointFloat(32.00001!, 126.0!)
        Me.Text16.Name = "Text16"
        Me.Text16.SizeF = New System.Drawing.SizeF(79.99999!, 12.0!)
        Me.Text16.Text = "Company"
        Me.Text16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text18
        '
        Me.Text18.BackColor = System.Drawing.Color.White
        Me.Text18.BorderColor = System.Drawing.Color.Black
        Me.Text18.CanGrow = False
        Me.Text18.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text18.ForeColor = System.Drawing.Color.Black
        Me.Text18.LocationFloat = New DevExpress.Utils.PointFloat(32.0!, 198.0!)
        Me.Text18.Name = "Text18"
        Me.Text18.SizeF = New System.Drawing.SizeF(79.99999!, 11.99998!)
        Me.Text18.Text = "City"
        Me.Text18.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text20
        '
        Me.Text20.BackColor = System.Drawing.Color.White
        Me.Text20.BorderColor = System.Drawing.Color.Black
        Me.Text20.CanGrow = False
        Me.Text20.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text20.ForeColor = System.Drawing.Color.Black
        Me.Text20.LocationFloat = New DevExpress.Utils.PointFloat(32.00001!, 224.0!)
        Me.Text20.Name = "Text20"
        Me.Text20.SizeF = New System.Drawing.SizeF(79.99999!, 12.00003!)
        Me.Text20.Text = "Country"
        Me.Text20.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text21
        '
        Me.Text21.BackColor = System.Drawing.Color.White
        Me.Text21.BorderColor = System.Drawing.Color.Black
        Me.Text21.CanGrow = False
        Me.Text21.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text21.ForeColor = System.Drawing.Color.Black
        Me.Text21.LocationFloat = New DevExpress.Utils.PointFloat(29.0!, 262.0!)
        Me.Text21.Name = "Text21"
        Me.Text21.SizeF = New System.Drawing.SizeF(134.1666!, 15.99994!)
        Me.Text21.Text = "Receiver's Account No"
        Me.Text21.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text22
        '
        Me.Text22.BackColor = System.Drawing.Color.White
        Me.Text22.BorderColor = System.Drawing.Color.Black
        Me.Text22.CanGrow = False
        Me.Text22.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text22.ForeColor = System.Drawing.Color.Black
        Me.Text22.LocationFloat = New DevExpress.Utils.PointFloat(29.0!, 285.0!)
        Me.Text22.Name = "Text22"
        Me.Text22.SizeF = New System.Drawing.SizeF(145.0!, 13.0!)
        Me.Text22.Text = "TO(Receiver Name) Print Please"
        Me.Text22.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text23
        '
        Me.Text23.BackColor = System.Drawing.Color.White
        Me.Text23.BorderColor = System.Drawing.Color.Black
        Me.Text23.CanGrow = False
        Me.Text23.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text23.ForeColor = System.Drawing.Color.Black
        Me.Text23.LocationFloat = New DevExpress.Utils.PointFloat(32.0!, 316.0001!)
        Me.Text23.Name = "Text23"
        Me.Text23.SizeF = New System.Drawing.SizeF(79.99999!, 11.00006!)
        Me.Text23.Text = "Company"
        Me.Text23.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text25
        '
        Me.Text25.BackColor = System.Drawing.Color.White
        Me.Text25.BorderColor = System.Drawing.Color.Black
        Me.Text25.CanGrow = False
        Me.Text25.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text25.ForeColor = System.Drawing.Color.Black
        Me.Text25.LocationFloat = New DevExpress.Utils.PointFloat(29.0!, 342.0!)
        Me.Text25.Name = "Text25"
        Me.Text25.SizeF = New System.Drawing.SizeF(267.0!, 12.99997!)
        Me.Text25.Text = "Street Address (QUADETRO CANNOT DELIVER TO A P.O. BOX)"
        Me.Text25.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text27
        '
        Me.Text27.BackColor = System.Drawing.Color.White
        Me.Text27.BorderColor = System.Drawing.Color.Black
        Me.Text27.CanGrow = False
        Me.Text27.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text27.ForeColor = System.Drawing.Color.Black
        Me.Text27.LocationFloat = New DevExpress.Utils.PointFloat(32.0!, 383.0!)
        Me.Text27.Name = "Text27"
        Me.Text27.SizeF = New System.Drawing.SizeF(79.99999!, 9.0!)
        Me.Text27.Text = "City"
        Me.Text27.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text26
        '
        Me.Text26.BackColor = System.Drawing.Color.White
        Me.Text26.BorderColor = System.Drawing.Color.Black
        Me.Text26.CanGrow = False
        Me.Text26.Font = New System.Drawing.Font("Arial", 6.0!)
    End Sub
End Class
