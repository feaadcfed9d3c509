Partial Class AWBLaser_ATH
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the report designer
    'It can be modified using the report designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AWBLaser_ATH))
        Me.Box56.SizeF = New System.Drawing.SizeF(197.0!, 10.00003!)
        Me.Box56.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.Box57.BackColor = System.Drawing.Color.Silver
        Me.Box57.BorderColor = System.Drawing.Color.Silver
        Me.Box57.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Box57.LocationFloat = New DevExpress.Utils.PointFloat(420.0!, 493.0!)
        Me.Box57.Name = "Box57"
        Me.Box57.SizeF = New System.Drawing.SizeF(378.0!, 12.00003!)
        Me.Box57.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.Box52.BackColor = System.Drawing.Color.Silver
        Me.Box52.BorderColor = System.Drawing.Color.Silver
        Me.Box52.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Box52.LocationFloat = New DevExpress.Utils.PointFloat(23.0!, 454.0!)
        Me.Box52.Name = "Box52"
        Me.Box52.SizeF = New System.Drawing.SizeF(395.0!, 10.99997!)
        Me.Box52.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.Box53.BackColor = System.Drawing.Color.Silver
        Me.Box53.BorderColor = System.Drawing.Color.Silver
        Me.Box53.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Box53.LocationFloat = New DevExpress.Utils.PointFloat(23.0!, 511.0002!)
        Me.Box53.Name = "Box53"
        Me.Box53.SizeF = New System.Drawing.SizeF(395.0!, 52.99982!)
        Me.Box53.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.Field4.BackColor = System.Drawing.Color.White
        Me.Field4.BorderColor = System.Drawing.Color.Black
        Me.Field4.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ShipperAccountNumber")})
        Me.Field4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Field4.ForeColor = System.Drawing.Color.Black
        Me.Field4.LocationFloat = New DevExpress.Utils.PointFloat(40.0!, 91.00005!)
        Me.Field4.Name = "Field4"
        Me.Field4.SizeF = New System.Drawing.SizeF(159.0!, 11.99994!)
        Me.Field4.StylePriority.UseFont = False
        Me.Field4.Text = "Field4"
        Me.Field4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.Field3.BackColor = System.Drawing.Color.White
        Me.Field3.BorderColor = System.Drawing.Color.Black
        Me.Field3.CanGrow = False
        Me.Field3.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ShipperReference")})
        Me.Field3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Field3.ForeColor = System.Drawing.Color.Black
        Me.Field3.LocationFloat = New DevExpress.Utils.PointFloat(250.9166!, 91.00005!)
        Me.Field3.Name = "Field3"
        Me.Field3.SizeF = New System.Drawing.SizeF(156.0834!, 11.99997!)
        Me.Field3.StylePriority.UseFont = False
        Me.Field3.Text = "Field3"
        Me.Field3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.Field50.BackColor = System.Drawing.Color.White
        Me.Field50.BorderColor = System.Drawing.Color.Black
        Me.Field50.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ShipperName")})
        Me.Field50.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Field50.ForeColor = System.Drawing.Color.Black
        Me.Field50.LocationFloat = New DevExpress.Utils.PointFloat(41.0!, 119.0!)
        Me.Field50.Name = "Field50"
        Me.Field50.SizeF = New System.Drawing.SizeF(166.0!, 12.99999!)
        Me.Field50.StylePriority.UseFont = False
        Me.Field50.Text = "Field50"
        Me.Field50.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.Field69.BackColor = System.Drawing.Color.White
        Me.Field69.BorderColor = System.Drawing.Color.Black
        Me.Field69.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ShipperPhone")})
        Me.Field69.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Field69.ForeColor = System.Drawing.Color.Black
        Me.Field69.LocationFloat = New DevExpress.Utils.PointFloat(243.0!, 118.0!)
        Me.Field69.Name = "Field69"
        Me.Field69.SizeF = New System.Drawing.SizeF(159.4584!, 11.00003!)
        Me.Field69.StylePriority.UseFont = False
        Me.Field69.Text = "Field69"
        Me.Field69.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.Box46.BackColor = System.Drawing.Color.White
        Me.Box46.BorderColor = System.Drawing.Color.Gray
        Me.Box46.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Box46.LocationFloat = New DevExpress.Utils.PointFloat(426.0001!, 470.0!)
        Me.Box46.Name = "Box46"
        Me.Box46.SizeF = New System.Drawing.SizeF(50.99997!, 20.99997!)
        Me.Box46.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.Box1.BackColor = System.Drawing.Color.White
        Me.Box1.BorderColor = System.Drawing.Color.Gray
        Me.Box1.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Box1.LocationFloat = New DevExpress.Utils.PointFloat(435.0!, 361.0!)
        Me.Box1.Name = "Box1"
        Me.Box1.SizeF = New System.Drawing.SizeF(9.0!, 9.0!)
        Me.Box1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.Box2.BackColor = System.Drawing.Color.White
        Me.Box2.BorderColor = System.Drawing.Color.Gray
        Me.Box2.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Box2.LocationFloat = New DevExpress.Utils.PointFloat(435.0!, 345.0001!)
        Me.Box2.Name = "Box2"
        Me.Box2.SizeF = New System.Drawing.SizeF(9.0!, 9.0!)
        Me.Box2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrLabel6.Font = New System.Drawing.Font("Arial", 6.5!, System.Drawing.FontStyle.Bold)
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(435.0!, 374.0!)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(9.0!, 14.00006!)
        Me.XrLabel6.StylePriority.UseFont = False
        Me.XrLabel6.Text = "X"
        Me.Box38.BackColor = System.Drawing.Color.White
        Me.Box38.BorderColor = System.Drawing.Color.Gray
        Me.Box38.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Box38.LocationFloat = New DevExpress.Utils.PointFloat(435.0!, 374.0001!)
        Me.Box38.Name = "Box38"
        Me.Box38.SizeF = New System.Drawing.SizeF(9.0!, 9.0!)
        Me.Box38.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.FormattingRule1.Condition = "iif([PaymentMethod]='P',TRUE,FALSE)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.FormattingRule1.Name = "FormattingRule1"
        Me.FormattingRule2.Condition = "iif([PaymentMethod]='C',TRUE,FALSE)"
        Me.FormattingRule2.Name = "FormattingRule2"
        Me.TopMarginBand1.HeightF = 15.0!
        Me.TopMarginBand1.Name = "TopMarginBand1"
        Me.BottomMarginBand1.HeightF = 70.0!
        Me.BottomMarginBand1.Name = "BottomMarginBand1"
        Me.FormattingRule3.Condition = "iif([PaymentMethod]='P',TRUE,FALSE)"
        Me.FormattingRule3.Name = "FormattingRule3"
        Me.XrControlStyle1.Name = "XrControlStyle1"
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel10, Me.XrLabel9, Me.XrLabel8})
        Me.PageFooter.HeightF = 450.0!
        Me.PageFooter.Name = "PageFooter"
        Me.XrLabel10.Font = New System.Drawing.Font("Times New Roman", 4.0!)
        Me.XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(420.0!, 26.45836!)
        Me.XrLabel10.Multiline = True
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel10.SizeF = New System.Drawing.SizeF(382.0001!, 423.5416!)
        Me.XrLabel10.StylePriority.UseFont = False
        Me.XrLabel10.Text = resources.GetString("XrLabel10.Text")
        Me.XrLabel9.Font = New System.Drawing.Font("Times New Roman", 4.0!)
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(28.00012!, 26.45836!)
        Me.XrLabel9.Multiline = True
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(385.9999!, 423.5416!)
        Me.XrLabel9.StylePriority.UseFont = False
        Me.XrLabel9.Text = resources.GetString("XrLabel9.Text")
        Me.XrLabel8.BackColor = System.Drawing.Color.White
        Me.XrLabel8.BorderColor = System.Drawing.Color.Black
        Me.XrLabel8.CanGrow = False
        Me.XrLabel8.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.XrLabel8.ForeColor = System.Drawing.Color.Black
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(29.00004!, 0.0!)
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(773.0!, 13.0!)
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.Text = "CONDITIONS OF CARRIAGE"
        Me.XrLabel8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        Me.CalculatedField1.Expression = "Iif([CODValue]=0,'' ,'X' )"
        Me.CalculatedField1.Name = "CalculatedField1"
        Me.CalculatedField2.Expression = "Iif(Len([RecipientReference])<=5, [RecipientReference], Substring([RecipientRef" & _
    "erence], Len([RecipientReference]) - 5, 5))"
        Me.CalculatedField2.Name = "CalculatedField2"
        Me.BindingSource1.DataSource = GetType(Global.Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities.WaybillReport)
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMarginBand1, Me.BottomMarginBand1, Me.PageFooter})
        Me.CalculatedFields.AddRange(New DevExpress.XtraReports.UI.CalculatedField() {Me.CalculatedField1, Me.CalculatedField2})
        Me.DataSource = Me.BindingSource1
        Me.FormattingRuleSheet.AddRange(New DevExpress.XtraReports.UI.FormattingRule() {Me.FormattingRule1, Me.FormattingRule2, Me.FormattingRule3})
        Me.Margins = New System.Drawing.Printing.Margins(0, 0, 15, 70)
        Me.PageHeight = 1169
        Me.PageWidth = 827
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.ShowPrintMarginsWarning = False
        Me.StyleSheet.AddRange(New DevExpress.XtraReports.UI.XRControlStyle() {Me.XrControlStyle1})
        Me.Version = "15.2"
        CType(Me.XrRichText1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
End Class
