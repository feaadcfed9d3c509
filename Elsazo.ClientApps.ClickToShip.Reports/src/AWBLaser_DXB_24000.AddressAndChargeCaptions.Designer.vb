Partial Public Class AWBLaser_DXB_24000
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the Designer
    'It can be modified using the Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'Line61
        '
        Me.Line61.ForeColor = System.Drawing.Color.Gray
        Me.Line61.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        Me.Line61.LocationFloat = New DevExpress.Utils.PointFloat(229.0!, 92.00001!)
        Me.Line61.Name = "Line61"
        Me.Line61.SizeF = New System.Drawing.SizeF(2.083328!, 34.00006!)
        '
        'Text29
        '
        Me.Text29.BackColor = System.Drawing.Color.White
        Me.Text29.BorderColor = System.Drawing.Color.Black
        Me.Text29.CanGrow = False
        Me.Text29.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text29.ForeColor = System.Drawing.Color.Black
        Me.Text29.LocationFloat = New DevExpress.Utils.PointFloat(226.0!, 65.00002!)
        Me.Text29.Name = "Text29"
        Me.Text29.SizeF = New System.Drawing.SizeF(108.0!, 11.99998!)
        Me.Text29.Text = "Shipper's Ref"
        Me.Text29.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text30
        '
        Me.Text30.BackColor = System.Drawing.Color.White
        Me.Text30.BorderColor = System.Drawing.Color.Black
        Me.Text30.CanGrow = False
        Me.Text30.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text30.ForeColor = System.Drawing.Color.Black
        Me.Text30.LocationFloat = New DevExpress.Utils.PointFloat(235.0!, 93.0!)
        Me.Text30.Name = "Text30"
        Me.Text30.SizeF = New System.Drawing.SizeF(91.08331!, 10.99999!)
        Me.Text30.Text = "Phone Number"
        Me.Text30.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text31
        '
        Me.Text31.BackColor = System.Drawing.Color.White
        Me.Text31.BorderColor = System.Drawing.Color.Black
        Me.Text31.CanGrow = False
        Me.Text31.Font = New System.Drawing.Font("Arial", 5.0!)
        Me.Text31.ForeColor = System.Drawing.Color.Gray
        Me.Text31.LocationFloat = New DevExpress.Utils.PointFloat(243.0!, 117.0!)
        Me.Text31.Name = "Text31"
        Me.Text31.SizeF = New System.Drawing.SizeF(34.0!, 7.0!)
        Me.Text31.Text = "Int'l Code"
        Me.Text31.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Line62
        '
        Me.Line62.BackColor = System.Drawing.Color.White
        Me.Line62.BorderColor = System.Drawing.Color.Gray
        Me.Line62.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.Line62.ForeColor = System.Drawing.Color.Gray
        Me.Line62.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        Me.Line62.LocationFloat = New DevExpress.Utils.PointFloat(280.0!, 115.0!)
        Me.Line62.Name = "Line62"
        Me.Line62.SizeF = New System.Drawing.SizeF(2.083313!, 9.0!)
        '
        'Text32
        '
        Me.Text32.BackColor = System.Drawing.Color.White
        Me.Text32.BorderColor = System.Drawing.Color.Black
        Me.Text32.CanGrow = False
        Me.Text32.Font = New System.Drawing.Font("Arial", 5.0!)
        Me.Text32.ForeColor = System.Drawing.Color.Gray
        Me.Text32.LocationFloat = New DevExpress.Utils.PointFloat(282.0!, 117.0!)
        Me.Text32.Name = "Text32"
        Me.Text32.SizeF = New System.Drawing.SizeF(34.0!, 7.0!)
        Me.Text32.Text = "Area Code"
        Me.Text32.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text33
        '
        Me.Text33.BackColor = System.Drawing.Color.White
        Me.Text33.BorderColor = System.Drawing.Color.Black
        Me.Text33.CanGrow = False
        Me.Text33.Font = New System.Drawing.Font("Arial", 5.0!)
        Me.Text33.ForeColor = System.Drawing.Color.Gray
        Me.Text33.LocationFloat = New DevExpress.Utils.PointFloat(334.0!, 115.0!)
        Me.Text33.Name = "Text33"
        Me.Text33.SizeF = New System.Drawing.SizeF(81.0!, 7.0!)
        Me.Text33.Text = "Local No"
        Me.Text33.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'Text34
        '
        Me.Text34.BackColor = System.Drawing.Color.White
        Me.Text34.BorderColor = System.Drawing.Color.Black
        Me.Text34.CanGrow = False
        Me.Text34.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text34.ForeColor = System.Drawing.Color.Black
        Me.Text34.LocationFloat = New DevExpress.Utils.PointFloat(322.0!, 127.0!)
        Me.Text34.Name = "Text34"
        Me.Text34.SizeF = New System.Drawing.SizeF(91.0!, 11.0!)
        Me.Text34.Text = "Dept/Floor No"
        Me.Text34.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'Text35
        '
        Me.Text35.BackColor = System.Drawing.Color.White
        Me.Text35.BorderColor = System.Drawing.Color.Black
        Me.Text35.CanGrow = False
        Me.Text35.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text35.ForeColor = System.Drawing.Color.Black
        Me.Text35.LocationFloat = New DevExpress.Utils.PointFloat(324.0!, 198.0!)
        Me.Text35.Name = "Text35"
        Me.Text35.SizeF = New System.Drawing.SizeF(91.00003!, 11.99998!)
        Me.Text35.Text = "State/Province"
        Me.Text35.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'Text36
        '
        Me.Text36.BackColor = System.Drawing.Color.White
        Me.Text36.BorderColor = System.Drawing.Color.Black
        Me.Text36.CanGrow = False
        Me.Text36.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text36.ForeColor = System.Drawing.Color.Black
        Me.Text36.LocationFloat = New DevExpress.Utils.PointFloat(265.0!, 224.0!)
        Me.Text36.Name = "Text36"
        Me.Text36.SizeF = New System.Drawing.SizeF(148.0!, 12.0!)
        Me.Text36.Text = "ZIP/Postal Code"
        Me.Text36.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text37
        '
        Me.Text37.BackColor = System.Drawing.Color.White
        Me.Text37.BorderColor = System.Drawing.Color.Black
        Me.Text37.CanGrow = False
        Me.Text37.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text37.ForeColor = System.Drawing.Color.Black
        Me.Text37.LocationFloat = New DevExpress.Utils.PointFloat(216.0!, 262.0!)
        Me.Text37.Name = "Text37"
        Me.Text37.SizeF = New System.Drawing.SizeF(173.0416!, 10.0!)
        Me.Text37.Text = "Receiver's Ref"
        Me.Text37.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text38
        '
        Me.Text38.BackColor = System.Drawing.Color.White
        Me.Text38.BorderColor = System.Drawing.Color.Black
        Me.Text38.CanGrow = False
        Me.Text38.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text38.ForeColor = System.Drawing.Color.Black
        Me.Text38.LocationFloat = New DevExpress.Utils.PointFloat(243.0!, 285.0!)
        Me.Text38.Name = "Text38"
        Me.Text38.SizeF = New System.Drawing.SizeF(91.0!, 13.0!)
        Me.Text38.Text = "Phone Number(s)"
        Me.Text38.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text40
        '
        Me.Text40.BackColor = System.Drawing.Color.White
        Me.Text40.BorderColor = System.Drawing.Color.Black
        Me.Text40.CanGrow = False
        Me.Text40.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text40.ForeColor = System.Drawing.Color.Black
        Me.Text40.LocationFloat = New DevExpress.Utils.PointFloat(321.0!, 324.0!)
        Me.Text40.Name = "Text40"
        Me.Text40.SizeF = New System.Drawing.SizeF(93.0!, 13.00003!)
        Me.Text40.Text = "Dept/Floor No"
        Me.Text40.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'Text39
        '
        Me.Text39.BackColor = System.Drawing.Color.White
        Me.Text39.BorderColor = System.Drawing.Color.Black
        Me.Text39.CanGrow = False
        Me.Text39.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text39.ForeColor = System.Drawing.Color.Black
        Me.Text39.LocationFloat = New DevExpress.Utils.PointFloat(321.0!, 384.0!)
        Me.Text39.Name = "Text39"
        Me.Text39.SizeF = New System.Drawing.SizeF(92.0!, 11.0!)
        Me.Text39.Text = "State/Province"
        Me.Text39.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'Text41
        '
        Me.Text41.BackColor = System.Drawing.Color.White
        Me.Text41.BorderColor = System.Drawing.Color.Black
        Me.Text41.CanGrow = False
        Me.Text41.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text41.ForeColor = System.Drawing.Color.Black
        Me.Text41.LocationFloat = New DevExpress.Utils.PointFloat(267.0!, 416.0!)
        Me.Text41.Name = "Text41"
        Me.Text41.SizeF = New System.Drawing.SizeF(144.0!, 13.00003!)
        Me.Text41.Text = "ZIP/Postal Code"
        Me.Text41.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'ShprName1
        '
        Me.ShprName1.BackColor = System.Drawing.Color.White
        Me.ShprName1.BorderColor = System.Drawing.Color.Black
        Me.ShprName1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ShipperName")})
        Me.ShprName1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.ShprName1.ForeColor = System.Drawing.Color.Black
        Me.ShprName1.LocationFloat = New DevExpress.Utils.PointFloat(109.9583!, 479.9999!)
        Me.ShprName1.Name = "ShprName1"
        Me.ShprName1.SizeF = New System.Drawing.SizeF(127.0417!, 15.0!)
        Me.ShprName1.StylePriority.UseFont = False
        Me.ShprName1.Text = "ShprName1"
        Me.ShprName1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text42
        '
        Me.Text42.BackColor = System.Drawing.Color.White
        Me.Text42.BorderColor = System.Drawing.Color.Black
        Me.Text42.CanGrow = False
        Me.Text42.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text42.ForeColor = System.Drawing.Color.Black
        Me.Text42.LocationFloat = New DevExpress.Utils.PointFloat(424.0!, 57.08335!)
        Me.Text42.Name = "Text42"
        Me.Text42.SizeF = New System.Drawing.SizeF(63.00003!, 12.00002!)
        Me.Text42.Text = "ORG. STN"
        Me.Text42.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'Text43
        '
        Me.Text43.BackColor = System.Drawing.Color.White
        Me.Text43.BorderColor = System.Drawing.Color.Black
        Me.Text43.CanGrow = False
        Me.Text43.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text43.ForeColor = System.Drawing.Color.Black
        Me.Text43.LocationFloat = New DevExpress.Utils.PointFloat(490.0!, 57.08333!)
        Me.Text43.Name = "Text43"
        Me.Text43.SizeF = New System.Drawing.SizeF(66.0!, 12.00001!)
        Me.Text43.Text = "DEST. STN"
        Me.Text43.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'Text44
        '
        Me.Text44.BackColor = System.Drawing.Color.White
        Me.Text44.BorderColor = System.Drawing.Color.Black
        Me.Text44.CanGrow = False
        Me.Text44.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text44.ForeColor = System.Drawing.Color.Black
        Me.Text44.LocationFloat = New DevExpress.Utils.PointFloat(418.0!, 104.0!)
        Me.Text44.Name = "Text44"
        Me.Text44.SizeF = New System.Drawing.SizeF(68.0!, 11.99998!)
        Me.Text44.Text = "No. of Pieces"
        Me.Text44.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'Text45
        '
        Me.Text45.BackColor = System.Drawing.Color.White
        Me.Text45.BorderColor = System.Drawing.Color.Black
        Me.Text45.CanGrow = False
        Me.Text45.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text45.ForeColor = System.Drawing.Color.Black
        Me.Text45.LocationFloat = New DevExpress.Utils.PointFloat(489.9999!, 104.0!)
        Me.Text45.Name = "Text45"
        Me.Text45.SizeF = New System.Drawing.SizeF(70.0!, 11.99998!)
        Me.Text45.Text = """Actual"" Weight"
        Me.Text45.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'Line64
        '
        Me.Line64.BackColor = System.Drawing.Color.White
        Me.Line64.BorderColor = System.Drawing.Color.Gray
        Me.Line64.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.Line64.ForeColor = System.Drawing.Color.Gray
        Me.Line64.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        Me.Line64.LocationFloat = New DevExpress.Utils.PointFloat(565.0!, 104.0!)
        Me.Line64.Name = "Line64"
        Me.Line64.SizeF = New System.Drawing.SizeF(2.083374!, 34.0!)
        '
        'Text46
        '
        Me.Text46.BackColor = System.Drawing.Color.White
        Me.Text46.BorderColor = System.Drawing.Color.Black
        Me.Text46.CanGrow = False
        Me.Text46.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text46.ForeColor = System.Drawing.Color.Black
        Me.Text46.LocationFloat = New DevExpress.Utils.PointFloat(567.0834!, 104.0!)
        Me.Text46.Name = "Text46"
        Me.Text46.SizeF = New System.Drawing.SizeF(85.91663!, 11.99998!)
        Me.Text46.Text = """Chargeable"" Weight"
        Me.Text46.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'ChargeableWeight1
        '
        Me.ChargeableWeight1.BackColor = System.Drawing.Color.White
        Me.ChargeableWeight1.BorderColor = System.Drawing.Color.Black
        Me.ChargeableWeight1.CanGrow = False
        Me.ChargeableWeight1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ChargeableWeight")})
        Me.ChargeableWeight1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.ChargeableWeight1.ForeColor = System.Drawing.Color.Black
        Me.ChargeableWeight1.LocationFloat = New DevExpress.Utils.PointFloat(576.0!, 120.0!)
        Me.ChargeableWeight1.Name = "ChargeableWeight1"
        Me.ChargeableWeight1.SizeF = New System.Drawing.SizeF(77.0!, 14.99999!)
        Me.ChargeableWeight1.StylePriority.UseFont = False
        Me.ChargeableWeight1.Text = "ChargeableWeight1"
        Me.ChargeableWeight1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'Text47
        '
        Me.Text47.BackColor = System.Drawing.Color.White
        Me.Text47.BorderColor = System.Drawing.Color.Black
        Me.Text47.CanGrow = False
        Me.Text47.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text47.ForeColor = System.Drawing.Color.Black
        Me.Text47.LocationFloat = New DevExpress.Utils.PointFloat(656.0834!, 104.0!)
        Me.Text47.Name = "Text47"
        Me.Text47.SizeF = New System.Drawing.SizeF(134.9166!, 11.99998!)
        Me.Text47.Text = "Country of Manufacture"
        Me.Text47.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'Line66
        '
        Me.Line66.BackColor = System.Drawing.Color.White
        Me.Line66.BorderColor = System.Drawing.Color.Gray
        Me.Line66.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.Line66.ForeColor = System.Drawing.Color.Gray
        Me.Line66.LocationFloat = New DevExpress.Utils.PointFloat(607.0!, 193.0!)
        Me.Line66.Name = "Line66"
        Me.Line66.SizeF = New System.Drawing.SizeF(192.0!, 2.0!)
        '
        'Line67
        '
        Me.Line67.BackColor = System.Drawing.Color.White
        Me.Line67.BorderColor = System.Drawing.Color.Gray
        Me.Line67.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.Line67.ForeColor = System.Drawing.Color.Gray
        Me.Line67.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        Me.Line67.LocationFloat = New DevExpress.Utils.PointFloat(740.0!, 138.0!)
        Me.Line67.Name = "Line67"
        Me.Line67.SizeF = New System.Drawing.SizeF(2.083374!, 57.00002!)
        '
        'Text48
        '
        Me.Text48.BackColor = System.Drawing.Color.White
        Me.Text48.BorderColor = System.Drawing.Color.Black
        Me.Text48.CanGrow = False
        Me.Text48.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text48.ForeColor = System.Drawing.Color.Black
        Me.Text48.LocationFloat = New DevExpress.Utils.PointFloat(421.0!, 138.0!)
        Me.Text48.Name = "Text48"
        Me.Text48.SizeF = New System.Drawing.SizeF(232.0!, 15.0!)
        Me.Text48.Text = "Description of Goods/Harmonized Code"
        Me.Text48.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text49
        '
        Me.Text49.BackColor = System.Drawing.Color.White
        Me.Text49.BorderColor = System.Drawing.Color.Black
        Me.Text49.CanGrow = False
        Me.Text49.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text49.ForeColor = System.Drawing.Color.Black
        Me.Text49.LocationFloat = New DevExpress.Utils.PointFloat(660.9999!, 138.0!)
        Me.Text49.Name = "Text49"
        Me.Text49.SizeF = New System.Drawing.SizeF(70.00006!, 15.0!)
        Me.Text49.Text = "Customs Value"
        Me.Text49.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'Text50
        '
        Me.Text50.BackColor = System.Drawing.Color.White
        Me.Text50.BorderColor = System.Drawing.Color.Black
        Me.Text50.CanGrow = False
        Me.Text50.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text50.ForeColor = System.Drawing.Color.Black
        Me.Text50.LocationFloat = New DevExpress.Utils.PointFloat(747.0!, 138.0!)
        Me.Text50.Name = "Text50"
        Me.Text50.SizeF = New System.Drawing.SizeF(44.0!, 15.0!)
        Me.Text50.Text = "Currency"
        Me.Text50.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'Line69
        '
        Me.Line69.BackColor = System.Drawing.Color.White
        Me.Line69.BorderColor = System.Drawing.Color.Silver
        Me.Line69.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.Line69.ForeColor = System.Drawing.Color.White
        Me.Line69.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        Me.Line69.LocationFloat = New DevExpress.Utils.PointFloat(506.9167!, 207.0!)
        Me.Line69.Name = "Line69"
        Me.Line69.SizeF = New System.Drawing.SizeF(2.125092!, 47.00003!)
        Me.Line69.StylePriority.UseBorderColor = False
        '
        'Line70
        '
        Me.Line70.BackColor = System.Drawing.Color.Silver
        Me.Line70.BorderColor = System.Drawing.Color.Silver
        Me.Line70.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.Line70.ForeColor = System.Drawing.Color.White
        Me.Line70.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        Me.Line70.LocationFloat = New DevExpress.Utils.PointFloat(480.9167!, 250.0!)
        Me.Line70.Name = "Line70"
        Me.Line70.SizeF = New System.Drawing.SizeF(3.083344!, 32.0!)
        Me.Line70.StylePriority.UseBackColor = False
        Me.Line70.StylePriority.UseBorderColor = False
        '
        'Line71
        '
        Me.Line71.BackColor = System.Drawing.Color.Silver
        Me.Line71.BorderColor = System.Drawing.Color.Silver
        Me.Line71.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.Line71.ForeColor = System.Drawing.Color.White
        Me.Line71.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        Me.Line71.LocationFloat = New DevExpress.Utils.PointFloat(541.0!, 254.0!)
        Me.Line71.Name = "Line71"
        Me.Line71.SizeF = New System.Drawing.SizeF(2.083313!, 28.0!)
        Me.Line71.StylePriority.UseBackColor = False
        Me.Line71.StylePriority.UseBorderColor = False
        '
        'Text52
        '
        Me.Text52.BackColor = System.Drawing.Color.Silver
        Me.Text52.BorderColor = System.Drawing.Color.Black
        Me.Text52.CanGrow = False
        Me.Text52.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text52.ForeColor = System.Drawing.Color.Black
        Me.Text52.LocationFloat = New DevExpress.Utils.PointFloat(418.0!, 209.0!)
        Me.Text52.Name = "Text52"
        Me.Text52.SizeF = New System.Drawing.SizeF(56.00003!, 13.00002!)
        Me.Text52.StylePriority.UseBackColor = False
        Me.Text52.Text = "PROD GRP"
        Me.Text52.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text53
        '
        Me.Text53.BackColor = System.Drawing.Color.Silver
        Me.Text53.BorderColor = System.Drawing.Color.Black
        Me.Text53.CanGrow = False
        Me.Text53.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text53.ForeColor = System.Drawing.Color.Black
        Me.Text53.LocationFloat = New DevExpress.Utils.PointFloat(511.0!, 209.0!)
        Me.Text53.Name = "Text53"
        Me.Text53.SizeF = New System.Drawing.SizeF(52.0!, 12.99998!)
        Me.Text53.StylePriority.UseBackColor = False
        Me.Text53.Text = "PROD TYP"
        Me.Text53.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text54
        '
        Me.Text54.BackColor = System.Drawing.Color.Silver
        Me.Text54.BorderColor = System.Drawing.Color.Black
        Me.Text54.CanGrow = False
        Me.Text54.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text54.ForeColor = System.Drawing.Color.Black
        Me.Text54.LocationFloat = New DevExpress.Utils.PointFloat(424.0!, 252.0833!)
        Me.Text54.Name = "Text54"
        Me.Text54.SizeF = New System.Drawing.SizeF(54.0!, 15.0!)
        Me.Text54.StylePriority.UseBackColor = False
        Me.Text54.Text = "SVC CODE"
        Me.Text54.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text3
        '
        Me.Text3.BackColor = System.Drawing.Color.Silver
        Me.Text3.BorderColor = System.Drawing.Color.Black
        Me.Text3.CanGrow = False
        Me.Text3.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text3.ForeColor = System.Drawing.Color.Black
        Me.Text3.LocationFloat = New DevExpress.Utils.PointFloat(484.0!, 252.0833!)
        Me.Text3.Name = "Text3"
        Me.Text3.SizeF = New System.Drawing.SizeF(56.99997!, 15.0!)
        Me.Text3.StylePriority.UseBackColor = False
        Me.Text3.Text = "SVC CODE"
        Me.Text3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'Text4
        '
        Me.Text4.BackColor = System.Drawing.Color.Silver
        Me.Text4.BorderColor = System.Drawing.Color.Black
        Me.Text4.CanGrow = False
        Me.Text4.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text4.ForeColor = System.Drawing.Color.Black
        Me.Text4.LocationFloat = New DevExpress.Utils.PointFloat(543.0834!, 252.0833!)
        Me.Text4.Name = "Text4"
        Me.Text4.SizeF = New System.Drawing.SizeF(59.91656!, 15.0!)
        Me.Text4.StylePriority.UseBackColor = False
        Me.Text4.StylePriority.UseTextAlignment = False
        Me.Text4.Text = "SVC CODE"
        Me.Text4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'Text55
        '
        Me.Text55.BackColor = System.Drawing.Color.White
        Me.Text55.BorderColor = System.Drawing.Color.Black
        Me.Text55.CanGrow = False
        Me.Text55.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Italic)
        Me.Text55.ForeColor = System.Drawing.Color.Black
        Me.Text55.LocationFloat = New DevExpress.Utils.PointFloat(424.0!, 295.0!)
        Me.Text55.Name = "Text55"
        Me.Text55.SizeF = New System.Drawing.SizeF(164.0!, 10.0!)
        Me.Text55.Text = "Default to Shipper Account if Not Noted"
        Me.Text55.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text56
        '
        Me.Text56.BackColor = System.Drawing.Color.White
        Me.Text56.BorderColor = System.Drawing.Color.Black
        Me.Text56.CanGrow = False
        Me.Text56.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Italic)
        Me.Text56.ForeColor = System.Drawing.Color.Black
        Me.Text56.LocationFloat = New DevExpress.Utils.PointFloat(432.0!, 311.0002!)
        Me.Text56.Name = "Text56"
        Me.Text56.SizeF = New System.Drawing.SizeF(155.0!, 10.99994!)
        Me.Text56.Text = "Bill Shipper"
        Me.Text56.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text57
        '
        Me.Text57.BackColor = System.Drawing.Color.White
        Me.Text57.BorderColor = System.Drawing.Color.Black
        Me.Text57.CanGrow = False
        Me.Text57.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Italic)
        Me.Text57.ForeColor = System.Drawing.Color.Black
        Me.Text57.LocationFloat = New DevExpress.Utils.PointFloat(447.0!, 329.0!)
        Me.Text57.Name = "Text57"
        Me.Text57.SizeF = New System.Drawing.SizeF(141.0002!, 13.00012!)
        Me.Text57.Text = "Cash"
        Me.Text57.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text58
        '
        Me.Text58.BackColor = System.Drawing.Color.White
        Me.Text58.BorderColor = System.Drawing.Color.Black
        Me.Text58.CanGrow = False
        Me.Text58.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Italic)
        Me.Text58.ForeColor = System.Drawing.Color.Black
        Me.Text58.LocationFloat = New DevExpress.Utils.PointFloat(447.0!, 347.0!)
        Me.Text58.Name = "Text58"
        Me.Text58.SizeF = New System.Drawing.SizeF(141.0002!, 13.0!)
        Me.Text58.Text = "Prepaid Stock"
        Me.Text58.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text59
        '
        Me.Text59.BackColor = System.Drawing.Color.White
        Me.Text59.BorderColor = System.Drawing.Color.Black
        Me.Text59.CanGrow = False
        Me.Text59.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Italic)
        Me.Text59.ForeColor = System.Drawing.Color.Black
        Me.Text59.LocationFloat = New DevExpress.Utils.PointFloat(449.0!, 360.0!)
        Me.Text59.Name = "Text59"
        Me.Text59.SizeF = New System.Drawing.SizeF(141.0002!, 18.0!)
        Me.Text59.Text = "Account"
        Me.Text59.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text60
        '
        Me.Text60.BackColor = System.Drawing.Color.White
        Me.Text60.BorderColor = System.Drawing.Color.Black
        Me.Text60.CanGrow = False
        Me.Text60.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Italic)
        Me.Text60.ForeColor = System.Drawing.Color.Black
        Me.Text60.LocationFloat = New DevExpress.Utils.PointFloat(448.0002!, 381.0!)
        Me.Text60.Name = "Text60"
        Me.Text60.SizeF = New System.Drawing.SizeF(140.0!, 9.0!)
        Me.Text60.Text = "Bill receiver Account (Collect)"
        Me.Text60.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text64
        '
        Me.Text64.BackColor = System.Drawing.Color.White
        Me.Text64.BorderColor = System.Drawing.Color.Black
        Me.Text64.CanGrow = False
        Me.Text64.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Italic)
        Me.Text64.ForeColor = System.Drawing.Color.Black
        Me.Text64.LocationFloat = New DevExpress.Utils.PointFloat(449.0!, 396.0!)
        Me.Text64.Name = "Text64"
        Me.Text64.SizeF = New System.Drawing.SizeF(34.0!, 11.0!)
        Me.Text64.Text = "A/C No."
        Me.Text64.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text65
        '
        Me.Text65.BackColor = System.Drawing.Color.White
        Me.Text65.BorderColor = System.Drawing.Color.Black
        Me.Text65.CanGrow = False
        Me.Text65.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Italic)
        Me.Text65.ForeColor = System.Drawing.Color.Black
        Me.Text65.LocationFloat = New DevExpress.Utils.PointFloat(447.0!, 414.0!)
        Me.Text65.Name = "Text65"
        Me.Text65.SizeF = New System.Drawing.SizeF(141.0001!, 11.0!)
        Me.Text65.Text = "Bill 3rd Party ""Approved"" Account"
        Me.Text65.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text66
        '
        Me.Text66.BackColor = System.Drawing.Color.White
        Me.Text66.BorderColor = System.Drawing.Color.Black
        Me.Text66.CanGrow = False
        Me.Text66.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Italic)
        Me.Text66.ForeColor = System.Drawing.Color.Black
        Me.Text66.LocationFloat = New DevExpress.Utils.PointFloat(449.0!, 429.0!)
        Me.Text66.Name = "Text66"
        Me.Text66.SizeF = New System.Drawing.SizeF(60.99997!, 9.0!)
        Me.Text66.Text = "APP A/C No."
        Me.Text66.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text67
        '
        Me.Text67.BackColor = System.Drawing.Color.White
        Me.Text67.BorderColor = System.Drawing.Color.Black
        Me.Text67.CanGrow = False
        Me.Text67.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text67.ForeColor = System.Drawing.Color.Black
        Me.Text67.LocationFloat = New DevExpress.Utils.PointFloat(424.9999!, 445.0!)
        Me.Text67.Name = "Text67"
        Me.Text67.SizeF = New System.Drawing.SizeF(94.00012!, 11.0!)
        Me.Text67.Text = "Transport/Svc Charges :"
        Me.Text67.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text68
        '
        Me.Text68.BackColor = System.Drawing.Color.White
        Me.Text68.BorderColor = System.Drawing.Color.Black
        Me.Text68.CanGrow = False
        Me.Text68.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Italic)
        Me.Text68.ForeColor = System.Drawing.Color.Black
        Me.Text68.LocationFloat = New DevExpress.Utils.PointFloat(484.0!, 459.0001!)
        Me.Text68.Name = "Text68"
        Me.Text68.SizeF = New System.Drawing.SizeF(34.99997!, 12.99991!)
        Me.Text68.Text = "Currency : "
        Me.Text68.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text69
        '
        Me.Text69.BackColor = System.Drawing.Color.White
        Me.Text69.BorderColor = System.Drawing.Color.Black
        Me.Text69.CanGrow = False
        Me.Text69.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text69.ForeColor = System.Drawing.Color.Black
        Me.Text69.LocationFloat = New DevExpress.Utils.PointFloat(613.0!, 196.0!)
        Me.Text69.Name = "Text69"
        Me.Text69.SizeF = New System.Drawing.SizeF(136.0!, 10.99998!)
        Me.Text69.Text = "REMARKS"
        Me.Text69.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text70
        '
        Me.Text70.BackColor = System.Drawing.Color.White
        Me.Text70.BorderColor = System.Drawing.Color.Black
        Me.Text70.CanGrow = False
        Me.Text70.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Italic)
        Me.Text70.ForeColor = System.Drawing.Color.Black
        Me.Text70.LocationFloat = New DevExpress.Utils.PointFloat(609.0!, 298.0!)
        Me.Text70.Name = "Text70"
        Me.Text70.SizeF = New System.Drawing.SizeF(140.0!, 10.0!)
        Me.Text70.Text = "Default to Receiver if Not Noted"
        Me.Text70.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text71
        '
        Me.Text71.BackColor = System.Drawing.Color.White
        Me.Text71.BorderColor = System.Drawing.Color.Black
        Me.Text71.CanGrow = False
        Me.Text71.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Italic)
        Me.Text71.ForeColor = System.Drawing.Color.Black
        Me.Text71.LocationFloat = New DevExpress.Utils.PointFloat(630.0!, 308.0002!)
        Me.Text71.Name = "Text71"
        Me.Text71.SizeF = New System.Drawing.SizeF(164.0!, 10.99997!)
        Me.Text71.Text = "Default to Shipper Account (Free Domicile)"
        Me.Text71.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text72
        '
        Me.Text72.BackColor = System.Drawing.Color.White
        Me.Text72.BorderColor = System.Drawing.Color.Black
        Me.Text72.CanGrow = False
        Me.Text72.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Italic)
        Me.Text72.ForeColor = System.Drawing.Color.Black
        Me.Text72.LocationFloat = New DevExpress.Utils.PointFloat(630.0!, 327.0!)
        Me.Text72.Name = "Text72"
        Me.Text72.SizeF = New System.Drawing.SizeF(164.0!, 11.0!)
        Me.Text72.Text = "Bill Receiver"
        Me.Text72.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text73
        '
        Me.Text73.BackColor = System.Drawing.Color.White
        Me.Text73.BorderColor = System.Drawing.Color.Black
        Me.Text73.CanGrow = False
        Me.Text73.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Italic)
        Me.Text73.ForeColor = System.Drawing.Color.Black
        Me.Text73.LocationFloat = New DevExpress.Utils.PointFloat(630.0!, 343.0!)
        Me.Text73.Name = "Text73"
        Me.Text73.SizeF = New System.Drawing.SizeF(164.0!, 10.00003!)
        Me.Text73.Text = "Bill 3rd Party ""Approved"" Account"
        Me.Text73.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text74
        '
        Me.Text74.BackColor = System.Drawing.Color.White
        Me.Text74.BorderColor = System.Drawing.Color.Black
        Me.Text74.CanGrow = False
        Me.Text74.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Italic)
        Me.Text74.ForeColor = System.Drawing.Color.Black
        Me.Text74.LocationFloat = New DevExpress.Utils.PointFloat(630.0!, 360.0001!)
        Me.Text74.Name = "Text74"
        Me.Text74.SizeF = New System.Drawing.SizeF(57.0!, 9.0!)
        Me.Text74.Text = "APP A/C No."
        Me.Text74.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text75
        '
        Me.Text75.BackColor = System.Drawing.Color.White
        Me.Text75.BorderColor = System.Drawing.Color.Black
        Me.Text75.CanGrow = False
        Me.Text75.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Italic)
        Me.Text75.ForeColor = System.Drawing.Color.Black
        Me.Text75.LocationFloat = New DevExpress.Utils.PointFloat(609.0!, 386.0!)
        Me.Text75.Name = "Text75"
        Me.Text75.SizeF = New System.Drawing.SizeF(140.0!, 14.0!)
        Me.Text75.Text = "No Charges if not Noted"
        Me.Text75.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text76
        '
        Me.Text76.BackColor = System.Drawing.Color.White
        Me.Text76.BorderColor = System.Drawing.Color.Black
        Me.Text76.CanGrow = False
        Me.Text76.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Italic)
        Me.Text76.ForeColor = System.Drawing.Color.Black
        Me.Text76.LocationFloat = New DevExpress.Utils.PointFloat(628.0001!, 402.0001!)
        Me.Text76.Name = "Text76"
        Me.Text76.SizeF = New System.Drawing.SizeF(159.9999!, 10.99997!)
        Me.Text76.Text = "Bill receiver"
        Me.Text76.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text77
        '
        Me.Text77.BackColor = System.Drawing.Color.White
        Me.Text77.BorderColor = System.Drawing.Color.Black
        Me.Text77.CanGrow = False
        Me.Text77.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Italic)
        Me.Text77.ForeColor = System.Drawing.Color.Black
        Me.Text77.LocationFloat = New DevExpress.Utils.PointFloat(630.0!, 416.0!)
        Me.Text77.Name = "Text77"
        Me.Text77.SizeF = New System.Drawing.SizeF(158.0!, 11.0!)
        Me.Text77.Text = "Bill 3rd Party ""Approved"" Account"
        Me.Text77.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text24
        '
        Me.Text24.BackColor = System.Drawing.Color.White
        Me.Text24.BorderColor = System.Drawing.Color.Black
        Me.Text24.CanGrow = False
        Me.Text24.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Italic)
        Me.Text24.ForeColor = System.Drawing.Color.Black
        Me.Text24.LocationFloat = New DevExpress.Utils.PointFloat(630.0!, 429.0!)
        Me.Text24.Name = "Text24"
        Me.Text24.SizeF = New System.Drawing.SizeF(56.99994!, 14.0!)
        Me.Text24.Text = "APP A/C No."
        Me.Text24.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text78
        '
        Me.Text78.BackColor = System.Drawing.Color.White
        Me.Text78.BorderColor = System.Drawing.Color.Black
        Me.Text78.CanGrow = False
        Me.Text78.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Italic)
        Me.Text78.ForeColor = System.Drawing.Color.Black
        Me.Text78.LocationFloat = New DevExpress.Utils.PointFloat(630.0!, 449.9999!)
        Me.Text78.Name = "Text78"
        Me.Text78.SizeF = New System.Drawing.SizeF(61.00006!, 11.0!)
        Me.Text78.Text = "Cost of Goods."
        Me.Text78.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text28
        '
        Me.Text28.BackColor = System.Drawing.Color.White
        Me.Text28.BorderColor = System.Drawing.Color.Black
        Me.Text28.CanGrow = False
        Me.Text28.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Italic)
    End Sub

End Class
