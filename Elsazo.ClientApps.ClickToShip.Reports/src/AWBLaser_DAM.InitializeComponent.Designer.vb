Partial Class AWBLaser_DAM
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the report designer
    'It can be modified using the report designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AWBLaser_DAM))
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrLabel15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text34 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Comments1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRichText1 = New DevExpress.XtraReports.UI.XRRichText()
        Me.XrPictureBox1 = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.XrLine4 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrControl3 = New DevExpress.XtraReports.UI.XRControl()
        Me.XrControl2 = New DevExpress.XtraReports.UI.XRControl()
        Me.XrControl1 = New DevExpress.XtraReports.UI.XRControl()
        Me.XrLine3 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine2 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text19 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Line20 = New DevExpress.XtraReports.UI.XRLine()
        Me.Field53 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Field55 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Field56 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Field57 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Field58 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Field59 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Field60 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Field61 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Field63 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Field64 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Field65 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Field66 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Field67 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Field68 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Field70 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Field71 = New DevExpress.XtraReports.UI.XRLabel()
        Me.FieldShortCode = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text106 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Field72 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Field74 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Field75 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Field76 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Field81 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Field5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Field2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ProbuctGroup1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Line2 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line3 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line4 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line11 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line12 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line13 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line14 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line15 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line16 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line17 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line18 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line21 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line23 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line24 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line25 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line26 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line27 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line28 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line29 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line38 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line39 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line40 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line48 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line49 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line50 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line51 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line52 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line53 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line54 = New DevExpress.XtraReports.UI.XRLine()
        Me.Text6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Line55 = New DevExpress.XtraReports.UI.XRLine()
        Me.Box3 = New DevExpress.XtraReports.UI.XRControl()
        Me.Box61 = New DevExpress.XtraReports.UI.XRControl()
        Me.Box64 = New DevExpress.XtraReports.UI.XRControl()
        Me.Box65 = New DevExpress.XtraReports.UI.XRControl()
        Me.Box66 = New DevExpress.XtraReports.UI.XRControl()
        Me.Box63 = New DevExpress.XtraReports.UI.XRControl()
        Me.Box62 = New DevExpress.XtraReports.UI.XRControl()
        Me.Text15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text16 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text18 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text20 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text21 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text22 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text23 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text25 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text27 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text26 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Line60 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line61 = New DevExpress.XtraReports.UI.XRLine()
        Me.Text29 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text30 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text31 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Line62 = New DevExpress.XtraReports.UI.XRLine()
        Me.Text32 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text33 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text35 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text36 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text37 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text38 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text40 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text39 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text41 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ShprName1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text42 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text43 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text44 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text45 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Line64 = New DevExpress.XtraReports.UI.XRLine()
        Me.Text46 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ChargeableWeight1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text47 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Line66 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line67 = New DevExpress.XtraReports.UI.XRLine()
        Me.Text48 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text49 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text50 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Line69 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line70 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line71 = New DevExpress.XtraReports.UI.XRLine()
        Me.Text52 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text53 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text54 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text55 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text56 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text57 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text58 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text59 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text60 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text64 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text65 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text66 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text67 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text68 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text69 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text70 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text71 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text72 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text73 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text74 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text75 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text76 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text77 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text24 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text78 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text28 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Line73 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line74 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line75 = New DevExpress.XtraReports.UI.XRLine()
        Me.Text79 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text80 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text81 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text82 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text83 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text85 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text51 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Line76 = New DevExpress.XtraReports.UI.XRLine()
        Me.Text84 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text86 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text87 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Line77 = New DevExpress.XtraReports.UI.XRLine()
        Me.Text88 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text89 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text90 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text91 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text92 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text93 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text94 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text95 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text96 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text97 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text98 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text99 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Text100 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Line6 = New DevExpress.XtraReports.UI.XRLine()
        Me.PrintTime1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.COD1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Line7 = New DevExpress.XtraReports.UI.XRLine()
        Me.Line8 = New DevExpress.XtraReports.UI.XRLine()
        Me.Text105 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrBarCode1 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.Box50 = New DevExpress.XtraReports.UI.XRControl()
        Me.Box59 = New DevExpress.XtraReports.UI.XRControl()
        Me.Box58 = New DevExpress.XtraReports.UI.XRControl()
        Me.Field78 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Box54 = New DevExpress.XtraReports.UI.XRControl()
        Me.Box55 = New DevExpress.XtraReports.UI.XRControl()
        Me.Box56 = New DevExpress.XtraReports.UI.XRControl()
        Me.Box57 = New DevExpress.XtraReports.UI.XRControl()
        Me.Box52 = New DevExpress.XtraReports.UI.XRControl()
        Me.Box53 = New DevExpress.XtraReports.UI.XRControl()
        Me.Field4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Field3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Field50 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Field69 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Box46 = New DevExpress.XtraReports.UI.XRControl()
        Me.Box1 = New DevExpress.XtraReports.UI.XRControl()
        Me.Box2 = New DevExpress.XtraReports.UI.XRControl()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Box38 = New DevExpress.XtraReports.UI.XRControl()
        Me.FormattingRule1 = New DevExpress.XtraReports.UI.FormattingRule()
        Me.FormattingRule2 = New DevExpress.XtraReports.UI.FormattingRule()
        Me.TopMarginBand1 = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMarginBand1 = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.FormattingRule3 = New DevExpress.XtraReports.UI.FormattingRule()
        Me.XrControlStyle1 = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.CalculatedField1 = New DevExpress.XtraReports.UI.CalculatedField()
        Me.CalculatedField2 = New DevExpress.XtraReports.UI.CalculatedField()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.XrRichText1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel15, Me.Text34, Me.XrLabel14, Me.XrLabel13, Me.XrLabel12, Me.Comments1, Me.XrLabel11, Me.XrLabel7, Me.XrLabel2, Me.XrLabel1, Me.XrRichText1, Me.XrPictureBox1, Me.XrLine4, Me.XrControl3, Me.XrControl2, Me.XrControl1, Me.XrLine3, Me.XrLine2, Me.XrLine1, Me.XrLabel5, Me.XrLabel4, Me.Text19, Me.XrLabel3, Me.Line20, Me.Field53, Me.Field55, Me.Field56, Me.Field57, Me.Field58, Me.Field59, Me.Field60, Me.Field61, Me.Field63, Me.Field64, Me.Field65, Me.Field66, Me.Field67, Me.Field68, Me.Field70, Me.Field71, Me.FieldShortCode, Me.Text106, Me.Field72, Me.Field74, Me.Field75, Me.Field76, Me.Field81, Me.Field5, Me.Field2, Me.ProbuctGroup1, Me.Line2, Me.Line3, Me.Line4, Me.Line11, Me.Line12, Me.Line13, Me.Line14, Me.Line15, Me.Line16, Me.Line17, Me.Line18, Me.Line21, Me.Line23, Me.Line24, Me.Line25, Me.Line26, Me.Line27, Me.Line28, Me.Line29, Me.Line38, Me.Line39, Me.Line40, Me.Line48, Me.Line49, Me.Line50, Me.Line51, Me.Line52, Me.Line53, Me.Line54, Me.Text6, Me.Text7, Me.Text8, Me.Text9, Me.Text10, Me.Text11, Me.Text12, Me.Text13, Me.Text14, Me.Line55, Me.Box3, Me.Box61, Me.Box64, Me.Box65, Me.Box66, Me.Box63, Me.Box62, Me.Text15, Me.Text16, Me.Text18, Me.Text20, Me.Text21, Me.Text22, Me.Text23, Me.Text25, Me.Text27, Me.Text26, Me.Line60, Me.Line61, Me.Text29, Me.Text30, Me.Text31, Me.Line62, Me.Text32, Me.Text33, Me.Text35, Me.Text36, Me.Text37, Me.Text38, Me.Text40, Me.Text39, Me.Text41, Me.ShprName1, Me.Text42, Me.Text43, Me.Text44, Me.Text45, Me.Line64, Me.Text46, Me.ChargeableWeight1, Me.Text47, Me.Line66, Me.Line67, Me.Text48, Me.Text49, Me.Text50, Me.Line69, Me.Line70, Me.Line71, Me.Text52, Me.Text53, Me.Text54, Me.Text3, Me.Text4, Me.Text55, Me.Text56, Me.Text57, Me.Text58, Me.Text59, Me.Text60, Me.Text64, Me.Text65, Me.Text66, Me.Text67, Me.Text68, Me.Text69, Me.Text70, Me.Text71, Me.Text72, Me.Text73, Me.Text74, Me.Text75, Me.Text76, Me.Text77, Me.Text24, Me.Text78, Me.Text28, Me.Line73, Me.Line74, Me.Line75, Me.Text79, Me.Text80, Me.Text81, Me.Text82, Me.Text83, Me.Text85, Me.Text51, Me.Line76, Me.Text84, Me.Text86, Me.Text87, Me.Line77, Me.Text88, Me.Text89, Me.Text90, Me.Text91, Me.Text92, Me.Text93, Me.Text94, Me.Text95, Me.Text96, Me.Text97, Me.Text98, Me.Text99, Me.Text100, Me.Line6, Me.PrintTime1, Me.COD1, Me.Line7, Me.Line8, Me.Text105, Me.XrBarCode1, Me.Box50, Me.Box59, Me.Box58, Me.Field78, Me.Box54, Me.Box55, Me.Box56, Me.Box57, Me.Box52, Me.Box53, Me.Field4, Me.Field3, Me.Field50, Me.Field69, Me.Box46, Me.Box1, Me.Box2, Me.XrLabel6, Me.Box38})
        Me.Detail.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.Detail.HeightF = 578.0!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        Me.Detail.StylePriority.UseFont = False
        '
        'XrLabel15
        '
        Me.XrLabel15.BackColor = System.Drawing.Color.White
        Me.XrLabel15.BorderColor = System.Drawing.Color.Black
        Me.XrLabel15.CanGrow = False
        Me.XrLabel15.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "RangeTypeDescription")})
        Me.XrLabel15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel15.ForeColor = System.Drawing.Color.Black
        Me.XrLabel15.LocationFloat = New DevExpress.Utils.PointFloat(349.0!, 35.54166!)
        Me.XrLabel15.Name = "XrLabel15"
        Me.XrLabel15.SizeF = New System.Drawing.SizeF(170.0!, 18.91668!)
        Me.XrLabel15.StylePriority.UseFont = False
        Me.XrLabel15.StylePriority.UseTextAlignment = False
        Me.XrLabel15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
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
        'XrLabel14
        '
        Me.XrLabel14.BackColor = System.Drawing.Color.White
        Me.XrLabel14.BorderColor = System.Drawing.Color.Black
        Me.XrLabel14.CanGrow = False
        Me.XrLabel14.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "RecipientFax")})
        Me.XrLabel14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel14.ForeColor = System.Drawing.Color.Black
        Me.XrLabel14.LocationFloat = New DevExpress.Utils.PointFloat(245.0!, 323.9999!)
        Me.XrLabel14.Name = "XrLabel14"
        Me.XrLabel14.SizeF = New System.Drawing.SizeF(173.0416!, 13.00006!)
        Me.XrLabel14.Text = "XrLabel14"
        Me.XrLabel14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel13
        '
        Me.XrLabel13.BackColor = System.Drawing.Color.White
        Me.XrLabel13.BorderColor = System.Drawing.Color.Black
        Me.XrLabel13.CanGrow = False
        Me.XrLabel13.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel13.ForeColor = System.Drawing.Color.Black
        Me.XrLabel13.LocationFloat = New DevExpress.Utils.PointFloat(422.2083!, 180.0!)
        Me.XrLabel13.Name = "XrLabel13"
        Me.XrLabel13.SizeF = New System.Drawing.SizeF(85.04181!, 8.999985!)
        Me.XrLabel13.StylePriority.UseFont = False
        Me.XrLabel13.Text = "SHipment Reference"
        Me.XrLabel13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel12
        '
        Me.XrLabel12.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "WaybillReference")})
        Me.XrLabel12.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.XrLabel12.LocationFloat = New DevExpress.Utils.PointFloat(507.2501!, 178.0!)
        Me.XrLabel12.Name = "XrLabel12"
        Me.XrLabel12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel12.SizeF = New System.Drawing.SizeF(135.7498!, 13.99998!)
        Me.XrLabel12.StylePriority.UseFont = False
        Me.XrLabel12.Text = "XrLabel12"
        '
        'Comments1
        '
        Me.Comments1.BackColor = System.Drawing.Color.Transparent
        Me.Comments1.BorderColor = System.Drawing.Color.Black
        Me.Comments1.CanGrow = False
        Me.Comments1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ShipmentServices")})
        Me.Comments1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Comments1.ForeColor = System.Drawing.Color.Black
        Me.Comments1.LocationFloat = New DevExpress.Utils.PointFloat(613.0001!, 213.0!)
        Me.Comments1.Name = "Comments1"
        Me.Comments1.SizeF = New System.Drawing.SizeF(171.9999!, 26.99998!)
        Me.Comments1.StylePriority.UseBackColor = False
        Me.Comments1.StylePriority.UseFont = False
        Me.Comments1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel11
        '
        Me.XrLabel11.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Remarks")})
        Me.XrLabel11.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.XrLabel11.LocationFloat = New DevExpress.Utils.PointFloat(613.0001!, 249.0!)
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel11.SizeF = New System.Drawing.SizeF(171.9998!, 23.0!)
        Me.XrLabel11.StylePriority.UseFont = False
        Me.XrLabel11.Text = "XrLabel11"
        '
        'XrLabel7
        '
        Me.XrLabel7.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "CalculatedField1")})
        Me.XrLabel7.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(421.0!, 381.0!)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(45.99985!, 10.99997!)
        Me.XrLabel7.StylePriority.UseFont = False
        Me.XrLabel7.Text = "[CalculatedField1]"
        '
        'XrLabel2
        '
        Me.XrLabel2.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "CODCurrency")})
        Me.XrLabel2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(696.0002!, 459.0001!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(88.99976!, 15.99988!)
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.Text = "XrLabel2"
        '
        'XrLabel1
        '
        Me.XrLabel1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "CODValue", "{0}")})
        Me.XrLabel1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(696.0002!, 442.0001!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(88.99982!, 13.00003!)
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.Text = "XrLabel1"
        '
        'XrRichText1
        '
        Me.XrRichText1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XrRichText1.LocationFloat = New DevExpress.Utils.PointFloat(496.0!, 129.5!)
        Me.XrRichText1.Name = "XrRichText1"
        Me.XrRichText1.SerializableRtfString = resources.GetString("XrRichText1.SerializableRtfString")
        Me.XrRichText1.SizeF = New System.Drawing.SizeF(66.99997!, 12.5!)
        Me.XrRichText1.StylePriority.UseFont = False
        '
        'XrPictureBox1
        '
        Me.XrPictureBox1.BackColor = System.Drawing.Color.White
        Me.XrPictureBox1.BorderColor = System.Drawing.Color.Black
        Me.XrPictureBox1.Image = CType(resources.GetObject("XrPictureBox1.Image"), System.Drawing.Image)
        Me.XrPictureBox1.LocationFloat = New DevExpress.Utils.PointFloat(28.0001!, 2.000021!)
        Me.XrPictureBox1.Name = "XrPictureBox1"
        Me.XrPictureBox1.SizeF = New System.Drawing.SizeF(262.9165!, 52.45834!)
        Me.XrPictureBox1.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'XrLine4
        '
        Me.XrLine4.BackColor = System.Drawing.Color.White
        Me.XrLine4.BorderColor = System.Drawing.Color.Gray
        Me.XrLine4.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.XrLine4.ForeColor = System.Drawing.Color.Gray
        Me.XrLine4.LocationFloat = New DevExpress.Utils.PointFloat(420.0833!, 207.0!)
        Me.XrLine4.Name = "XrLine4"
        Me.XrLine4.SizeF = New System.Drawing.SizeF(182.9166!, 2.083328!)
        '
        'XrControl3
        '
        Me.XrControl3.BackColor = System.Drawing.Color.White
        Me.XrControl3.BorderColor = System.Drawing.Color.Gray
        Me.XrControl3.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.XrControl3.LocationFloat = New DevExpress.Utils.PointFloat(101.0!, 540.0!)
        Me.XrControl3.Name = "XrControl3"
        Me.XrControl3.SizeF = New System.Drawing.SizeF(8.0!, 8.0!)
        Me.XrControl3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrControl2
        '
        Me.XrControl2.BackColor = System.Drawing.Color.White
        Me.XrControl2.BorderColor = System.Drawing.Color.Gray
        Me.XrControl2.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.XrControl2.LocationFloat = New DevExpress.Utils.PointFloat(25.00002!, 540.0!)
        Me.XrControl2.Name = "XrControl2"
        Me.XrControl2.SizeF = New System.Drawing.SizeF(8.0!, 8.0!)
        Me.XrControl2.StylePriority.UseBorderColor = False
        Me.XrControl2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrControl1
        '
        Me.XrControl1.BackColor = System.Drawing.Color.White
        Me.XrControl1.BorderColor = System.Drawing.Color.Gray
        Me.XrControl1.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.XrControl1.LocationFloat = New DevExpress.Utils.PointFloat(183.0!, 540.0!)
        Me.XrControl1.Name = "XrControl1"
        Me.XrControl1.SizeF = New System.Drawing.SizeF(8.0!, 8.0!)
        Me.XrControl1.StylePriority.UseBorderColor = False
        Me.XrControl1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLine3
        '
        Me.XrLine3.BackColor = System.Drawing.Color.White
        Me.XrLine3.BorderColor = System.Drawing.Color.Gray
        Me.XrLine3.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLine3.ForeColor = System.Drawing.Color.Gray
        Me.XrLine3.LineDirection = DevExpress.XtraReports.UI.LineDirection.Vertical
        Me.XrLine3.LocationFloat = New DevExpress.Utils.PointFloat(331.9167!, 469.9999!)
        Me.XrLine3.Name = "XrLine3"
        Me.XrLine3.SizeF = New System.Drawing.SizeF(2.083374!, 54.00018!)
        '
        'XrLine2
        '
        Me.XrLine2.BackColor = System.Drawing.Color.White
        Me.XrLine2.BorderColor = System.Drawing.Color.Gray
        Me.XrLine2.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.XrLine2.ForeColor = System.Drawing.Color.Gray
        Me.XrLine2.LocationFloat = New DevExpress.Utils.PointFloat(25.00002!, 524.0001!)
        Me.XrLine2.Name = "XrLine2"
        Me.XrLine2.SizeF = New System.Drawing.SizeF(394.0!, 2.0!)
        '
        'XrLine1
        '
        Me.XrLine1.BackColor = System.Drawing.Color.White
        Me.XrLine1.BorderColor = System.Drawing.Color.Gray
        Me.XrLine1.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLine1.ForeColor = System.Drawing.Color.Gray
        Me.XrLine1.LineDirection = DevExpress.XtraReports.UI.LineDirection.Vertical
        Me.XrLine1.LocationFloat = New DevExpress.Utils.PointFloat(324.0!, 115.0!)
        Me.XrLine1.Name = "XrLine1"
        Me.XrLine1.SizeF = New System.Drawing.SizeF(2.083313!, 9.0!)
        '
        'XrLabel5
        '
        Me.XrLabel5.BackColor = System.Drawing.Color.White
        Me.XrLabel5.BorderColor = System.Drawing.Color.Black
        Me.XrLabel5.CanGrow = False
        Me.XrLabel5.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.XrLabel5.ForeColor = System.Drawing.Color.Black
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(32.0!, 153.0!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(199.0!, 11.99998!)
        Me.XrLabel5.Text = "Street Address"
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel4
        '
        Me.XrLabel4.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ShipperCompany")})
        Me.XrLabel4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(42.99997!, 136.0!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(164.0!, 12.0!)
        Me.XrLabel4.StylePriority.UseFont = False
        Me.XrLabel4.Text = "XrLabel4"
        '
        'Text19
        '
        Me.Text19.BackColor = System.Drawing.Color.White
        Me.Text19.BorderColor = System.Drawing.Color.Black
        Me.Text19.CanGrow = False
        Me.Text19.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text19.ForeColor = System.Drawing.Color.Black
        Me.Text19.LocationFloat = New DevExpress.Utils.PointFloat(32.0!, 95.0!)
        Me.Text19.Name = "Text19"
        Me.Text19.SizeF = New System.Drawing.SizeF(186.0833!, 10.00001!)
        Me.Text19.Text = "FROM(Your Name) Print Please"
        Me.Text19.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel3
        '
        Me.XrLabel3.BackColor = System.Drawing.Color.White
        Me.XrLabel3.BorderColor = System.Drawing.Color.Black
        Me.XrLabel3.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "RecipientAccountNumber")})
        Me.XrLabel3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel3.ForeColor = System.Drawing.Color.Black
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(34.99998!, 272.0!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(164.0!, 10.91672!)
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.Text = "XrLabel3"
        Me.XrLabel3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Line20
        '
        Me.Line20.BackColor = System.Drawing.Color.Silver
        Me.Line20.BorderColor = System.Drawing.Color.Gray
        Me.Line20.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.Line20.ForeColor = System.Drawing.Color.Gray
        Me.Line20.LocationFloat = New DevExpress.Utils.PointFloat(418.0!, 193.0!)
        Me.Line20.Name = "Line20"
        Me.Line20.SizeF = New System.Drawing.SizeF(189.0!, 2.000015!)
        Me.Line20.StylePriority.UseBackColor = False
        '
        'Field53
        '
        Me.Field53.BackColor = System.Drawing.Color.White
        Me.Field53.BorderColor = System.Drawing.Color.Black
        Me.Field53.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ShipperAddress")})
        Me.Field53.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Field53.ForeColor = System.Drawing.Color.Black
        Me.Field53.LocationFloat = New DevExpress.Utils.PointFloat(41.0!, 165.0!)
        Me.Field53.Name = "Field53"
        Me.Field53.SizeF = New System.Drawing.SizeF(373.0!, 30.0!)
        Me.Field53.StylePriority.UseFont = False
        Me.Field53.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Field55
        '
        Me.Field55.BackColor = System.Drawing.Color.White
        Me.Field55.BorderColor = System.Drawing.Color.Black
        Me.Field55.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ShipperCity")})
        Me.Field55.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Field55.ForeColor = System.Drawing.Color.Black
        Me.Field55.LocationFloat = New DevExpress.Utils.PointFloat(41.0!, 207.0!)
        Me.Field55.Name = "Field55"
        Me.Field55.SizeF = New System.Drawing.SizeF(201.0!, 12.0!)
        Me.Field55.StylePriority.UseFont = False
        Me.Field55.Text = "Field55"
        Me.Field55.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Field56
        '
        Me.Field56.BackColor = System.Drawing.Color.White
        Me.Field56.BorderColor = System.Drawing.Color.Black
        Me.Field56.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ShipperState")})
        Me.Field56.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Field56.ForeColor = System.Drawing.Color.Black
        Me.Field56.LocationFloat = New DevExpress.Utils.PointFloat(300.0!, 209.0!)
        Me.Field56.Name = "Field56"
        Me.Field56.SizeF = New System.Drawing.SizeF(115.0!, 12.0!)
        Me.Field56.StylePriority.UseFont = False
        Me.Field56.StylePriority.UseTextAlignment = False
        Me.Field56.Text = "Field56"
        Me.Field56.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'Field57
        '
        Me.Field57.BackColor = System.Drawing.Color.White
        Me.Field57.BorderColor = System.Drawing.Color.Black
        Me.Field57.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ShipperCountryName")})
        Me.Field57.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Field57.ForeColor = System.Drawing.Color.Black
        Me.Field57.LocationFloat = New DevExpress.Utils.PointFloat(41.0!, 234.0!)
        Me.Field57.Name = "Field57"
        Me.Field57.SizeF = New System.Drawing.SizeF(201.0!, 15.0!)
        Me.Field57.StylePriority.UseFont = False
        Me.Field57.Text = "Field57"
        Me.Field57.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Field58
        '
        Me.Field58.BackColor = System.Drawing.Color.White
        Me.Field58.BorderColor = System.Drawing.Color.Black
        Me.Field58.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ShipperZipCode")})
        Me.Field58.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Field58.ForeColor = System.Drawing.Color.Black
        Me.Field58.LocationFloat = New DevExpress.Utils.PointFloat(266.0!, 234.0!)
        Me.Field58.Name = "Field58"
        Me.Field58.SizeF = New System.Drawing.SizeF(148.0!, 16.00002!)
        Me.Field58.StylePriority.UseFont = False
        Me.Field58.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Field59
        '
        Me.Field59.BackColor = System.Drawing.Color.White
        Me.Field59.BorderColor = System.Drawing.Color.Black
        Me.Field59.CanGrow = False
        Me.Field59.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "RecipientReference")})
        Me.Field59.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Field59.ForeColor = System.Drawing.Color.Black
        Me.Field59.LocationFloat = New DevExpress.Utils.PointFloat(241.0!, 269.9167!)
        Me.Field59.Name = "Field59"
        Me.Field59.SizeF = New System.Drawing.SizeF(171.0!, 13.0!)
        Me.Field59.StylePriority.UseFont = False
        Me.Field59.Text = "Field59"
        Me.Field59.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Field60
        '
        Me.Field60.BackColor = System.Drawing.Color.White
        Me.Field60.BorderColor = System.Drawing.Color.Black
        Me.Field60.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "RecipientName")})
        Me.Field60.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Field60.ForeColor = System.Drawing.Color.Black
        Me.Field60.LocationFloat = New DevExpress.Utils.PointFloat(66.95833!, 315.0833!)
        Me.Field60.Name = "Field60"
        Me.Field60.SizeF = New System.Drawing.SizeF(164.0417!, 22.91669!)
        Me.Field60.StylePriority.UseFont = False
        Me.Field60.Text = "Field60"
        Me.Field60.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Field61
        '
        Me.Field61.BackColor = System.Drawing.Color.White
        Me.Field61.BorderColor = System.Drawing.Color.Black
        Me.Field61.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "RecipientAddress")})
        Me.Field61.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Field61.ForeColor = System.Drawing.Color.Black
        Me.Field61.LocationFloat = New DevExpress.Utils.PointFloat(39.00009!, 360.0!)
        Me.Field61.Name = "Field61"
        Me.Field61.SizeF = New System.Drawing.SizeF(379.0!, 21.0!)
        Me.Field61.StylePriority.UseFont = False
        Me.Field61.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Field63
        '
        Me.Field63.BackColor = System.Drawing.Color.White
        Me.Field63.BorderColor = System.Drawing.Color.Black
        Me.Field63.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "RecipientCity")})
        Me.Field63.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Field63.ForeColor = System.Drawing.Color.Black
        Me.Field63.LocationFloat = New DevExpress.Utils.PointFloat(40.08333!, 392.0!)
        Me.Field63.Name = "Field63"
        Me.Field63.SizeF = New System.Drawing.SizeF(191.0!, 15.0!)
        Me.Field63.StylePriority.UseFont = False
        Me.Field63.Text = "Field63"
        Me.Field63.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Field64
        '
        Me.Field64.BackColor = System.Drawing.Color.White
        Me.Field64.BorderColor = System.Drawing.Color.Black
        Me.Field64.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "RecipientState")})
        Me.Field64.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Field64.ForeColor = System.Drawing.Color.Black
        Me.Field64.LocationFloat = New DevExpress.Utils.PointFloat(297.0!, 392.0!)
        Me.Field64.Name = "Field64"
        Me.Field64.SizeF = New System.Drawing.SizeF(115.0!, 15.0!)
        Me.Field64.StylePriority.UseFont = False
        Me.Field64.Text = "Field64"
        Me.Field64.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Field65
        '
        Me.Field65.BackColor = System.Drawing.Color.White
        Me.Field65.BorderColor = System.Drawing.Color.Black
        Me.Field65.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ReceiverCountryName")})
        Me.Field65.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Field65.ForeColor = System.Drawing.Color.Black
        Me.Field65.LocationFloat = New DevExpress.Utils.PointFloat(40.0!, 427.0001!)
        Me.Field65.Name = "Field65"
        Me.Field65.SizeF = New System.Drawing.SizeF(120.0!, 10.99997!)
        Me.Field65.StylePriority.UseFont = False
        Me.Field65.Text = "Field65"
        Me.Field65.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Field66
        '
        Me.Field66.BackColor = System.Drawing.Color.White
        Me.Field66.BorderColor = System.Drawing.Color.Black
        Me.Field66.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "RecipientZipCode")})
        Me.Field66.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Field66.ForeColor = System.Drawing.Color.Black
        Me.Field66.LocationFloat = New DevExpress.Utils.PointFloat(282.0!, 425.0!)
        Me.Field66.Name = "Field66"
        Me.Field66.SizeF = New System.Drawing.SizeF(115.0!, 13.0!)
        Me.Field66.StylePriority.UseFont = False
        Me.Field66.Text = "Field66"
        Me.Field66.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'FieldShortCode
        '
        Me.FieldShortCode.BackColor = System.Drawing.Color.White
        Me.FieldShortCode.BorderColor = System.Drawing.Color.Black
        Me.FieldShortCode.CanGrow = False
        Me.FieldShortCode.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ShortCode")})
        Me.FieldShortCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.FieldShortCode.ForeColor = System.Drawing.Color.Black
        Me.FieldShortCode.LocationFloat = New DevExpress.Utils.PointFloat(163.1666!, 427.0!)
        Me.FieldShortCode.Name = "FieldShortCode"
        Me.FieldShortCode.SizeF = New System.Drawing.SizeF(95.0!, 13.0!)
        Me.FieldShortCode.StylePriority.UseTextAlignment = False
        Me.FieldShortCode.Text = "FieldShortCode"
        Me.FieldShortCode.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text106
        '
        Me.Text106.BackColor = System.Drawing.Color.White
        Me.Text106.BorderColor = System.Drawing.Color.Black
        Me.Text106.CanGrow = False
        Me.Text106.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text106.ForeColor = System.Drawing.Color.Black
        Me.Text106.LocationFloat = New DevExpress.Utils.PointFloat(163.1666!, 412.0!)
        Me.Text106.Name = "Text106"
        Me.Text106.SizeF = New System.Drawing.SizeF(91.0!, 13.0!)
        Me.Text106.Text = "Short Code:"
        Me.Text106.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Field67
        '
        Me.Field67.BackColor = System.Drawing.Color.White
        Me.Field67.BorderColor = System.Drawing.Color.Black
        Me.Field67.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "RecipientDepartment")})
        Me.Field67.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Field67.ForeColor = System.Drawing.Color.Black
        Me.Field67.LocationFloat = New DevExpress.Utils.PointFloat(34.99998!, 298.0!)
        Me.Field67.Name = "Field67"
        Me.Field67.SizeF = New System.Drawing.SizeF(191.0!, 15.0!)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
End Class
