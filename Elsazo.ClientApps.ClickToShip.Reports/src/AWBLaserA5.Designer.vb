<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
<Global.Elsazo.ClientApps.ClickToShip.Lib.ReportInfoAttrib("Waybill Laser A5", Global.Elsazo.ClientApps.ClickToShip.Lib.Services.ReportsService.ReportCategory.WaybillForm, 583, 827)>
Partial Class AWBLaserA5
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Required by the Report Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand

    Friend WithEvents Field4 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Field3 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Field50 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Field53 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Field55 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Field56 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Field57 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Field58 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Field59 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Field60 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Field61 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Field63 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Field64 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Field65 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Field66 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Field67 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Field68 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Field69 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Field70 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Field71 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents FieldShortCode As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Field72 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Field74 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Field75 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Field76 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Field78 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Field81 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Field5 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Field2 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ProbuctGroup1 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Line2 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line3 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line4 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line11 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line12 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line13 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line14 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line15 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line16 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line17 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line18 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line20 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line21 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line23 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line24 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line25 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line26 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line27 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line28 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line29 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line38 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line39 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line40 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Box38 As DevExpress.XtraReports.UI.XRControl

    Friend WithEvents Box46 As DevExpress.XtraReports.UI.XRControl

    Friend WithEvents Line48 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line49 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line50 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line51 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line52 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line53 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line54 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Box50 As DevExpress.XtraReports.UI.XRControl

    Friend WithEvents Box52 As DevExpress.XtraReports.UI.XRControl

    Friend WithEvents Box53 As DevExpress.XtraReports.UI.XRControl

    Friend WithEvents Box54 As DevExpress.XtraReports.UI.XRControl

    Friend WithEvents Box55 As DevExpress.XtraReports.UI.XRControl

    Friend WithEvents Box56 As DevExpress.XtraReports.UI.XRControl

    Friend WithEvents Box57 As DevExpress.XtraReports.UI.XRControl

    Friend WithEvents Box58 As DevExpress.XtraReports.UI.XRControl

    Friend WithEvents Box59 As DevExpress.XtraReports.UI.XRControl

    Friend WithEvents Text6 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text8 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text9 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text10 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text11 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text12 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text13 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text14 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Line55 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Box1 As DevExpress.XtraReports.UI.XRControl

    Friend WithEvents Box2 As DevExpress.XtraReports.UI.XRControl

    Friend WithEvents Box3 As DevExpress.XtraReports.UI.XRControl

    Friend WithEvents Box61 As DevExpress.XtraReports.UI.XRControl

    Friend WithEvents Box64 As DevExpress.XtraReports.UI.XRControl

    Friend WithEvents Box65 As DevExpress.XtraReports.UI.XRControl

    Friend WithEvents Box66 As DevExpress.XtraReports.UI.XRControl

    Friend WithEvents Box63 As DevExpress.XtraReports.UI.XRControl

    Friend WithEvents Box62 As DevExpress.XtraReports.UI.XRControl

    Friend WithEvents Text15 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text16 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text18 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text19 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text20 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text21 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text22 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text23 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text25 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text27 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text26 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Line60 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line61 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Text29 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text30 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text31 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text32 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text33 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text34 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text35 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text36 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text37 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text38 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text40 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text39 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text41 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ShprName1 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text42 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text43 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text44 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text45 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Line64 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Text46 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ChargeableWeight1 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text47 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Line66 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line67 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Text48 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text49 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text50 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Line69 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line70 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line71 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Text52 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text53 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text54 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text3 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text4 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text55 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text56 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text57 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text58 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text59 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text60 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text64 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text65 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text66 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text67 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text68 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text69 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text70 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text71 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text72 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text73 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text74 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text75 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text76 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text77 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text24 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text78 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text28 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Line73 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line74 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line75 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Text79 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text80 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text81 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text82 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text83 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text85 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text51 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Line76 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Text84 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text86 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text87 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Line77 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Text88 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text89 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text90 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text91 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text92 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text93 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text94 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text95 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text96 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text97 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text98 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text99 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text100 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Line6 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents PrintTime1 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Comments1 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents COD1 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Line7 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line8 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Text105 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents Text106 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents XrBarCode1 As DevExpress.XtraReports.UI.XRBarCode

    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource

    Friend WithEvents Text7 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents TopMarginBand1 As DevExpress.XtraReports.UI.TopMarginBand

    Friend WithEvents BottomMarginBand1 As DevExpress.XtraReports.UI.BottomMarginBand

    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents FormattingRule1 As DevExpress.XtraReports.UI.FormattingRule

    Friend WithEvents FormattingRule2 As DevExpress.XtraReports.UI.FormattingRule

    Friend WithEvents FormattingRule3 As DevExpress.XtraReports.UI.FormattingRule

    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents XrLine1 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents Line62 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents XrLine2 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents XrLine3 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents XrControl3 As DevExpress.XtraReports.UI.XRControl

    Friend WithEvents XrControl2 As DevExpress.XtraReports.UI.XRControl

    Friend WithEvents XrControl1 As DevExpress.XtraReports.UI.XRControl

    Friend WithEvents XrLine4 As DevExpress.XtraReports.UI.XRLine

    Friend WithEvents XrPictureBox1 As DevExpress.XtraReports.UI.XRPictureBox

    Friend WithEvents XrControlStyle1 As DevExpress.XtraReports.UI.XRControlStyle

    Friend WithEvents XrRichText1 As DevExpress.XtraReports.UI.XRRichText

    Friend WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents CalculatedField1 As DevExpress.XtraReports.UI.CalculatedField

    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents XrLabel11 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents XrLabel13 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents XrLabel12 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents XrLabel14 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents CalculatedField2 As DevExpress.XtraReports.UI.CalculatedField
End Class
