Partial Public Class AWBLaser_ATH
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the Report Designer
    'It can be modified using the Report Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim Code128Generator1 As DevExpress.XtraPrinting.BarCode.Code128Generator = New DevExpress.XtraPrinting.BarCode.Code128Generator()
        '
        'Text70
        '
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
        Me.Text71.LocationFloat = New DevExpress.Utils.PointFloat(630.0!, 322.0002!)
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
        Me.Text72.LocationFloat = New DevExpress.Utils.PointFloat(630.0!, 341.0!)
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
        Me.Text73.LocationFloat = New DevExpress.Utils.PointFloat(630.0!, 357.0!)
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
        Me.Text74.LocationFloat = New DevExpress.Utils.PointFloat(630.0!, 374.0001!)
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
        Me.Text75.LocationFloat = New DevExpress.Utils.PointFloat(609.0!, 400.0!)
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
        Me.Text76.LocationFloat = New DevExpress.Utils.PointFloat(628.0001!, 416.0001!)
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
        Me.Text77.LocationFloat = New DevExpress.Utils.PointFloat(630.0!, 430.0!)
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
        Me.Text24.LocationFloat = New DevExpress.Utils.PointFloat(630.0!, 443.0!)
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
        Me.Text78.LocationFloat = New DevExpress.Utils.PointFloat(630.0!, 463.9999!)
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
        Me.Text28.ForeColor = System.Drawing.Color.Black
        Me.Text28.LocationFloat = New DevExpress.Utils.PointFloat(628.0001!, 474.9999!)
        Me.Text28.Name = "Text28"
        Me.Text28.SizeF = New System.Drawing.SizeF(63.00006!, 11.00006!)
        Me.Text28.Text = "Currency :"
        Me.Text28.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Line73
        '
        Me.Line73.BackColor = System.Drawing.Color.White
        Me.Line73.BorderColor = System.Drawing.Color.Gray
        Me.Line73.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.Line73.ForeColor = System.Drawing.Color.Gray
        Me.Line73.LineDirection = DevExpress.XtraReports.UI.LineDirection.Vertical
        Me.Line73.LocationFloat = New DevExpress.Utils.PointFloat(259.0!, 240.0!)
        Me.Line73.Name = "Line73"
        Me.Line73.SizeF = New System.Drawing.SizeF(2.083344!, 22.99998!)
        '
        'Line74
        '
        Me.Line74.BackColor = System.Drawing.Color.White
        Me.Line74.BorderColor = System.Drawing.Color.Gray
        Me.Line74.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.Line74.ForeColor = System.Drawing.Color.Gray
        Me.Line74.LineDirection = DevExpress.XtraReports.UI.LineDirection.Vertical
        Me.Line74.LocationFloat = New DevExpress.Utils.PointFloat(640.9167!, 511.0002!)
        Me.Line74.Name = "Line74"
        Me.Line74.SizeF = New System.Drawing.SizeF(2.083313!, 29.00006!)
        '
        'Line75
        '
        Me.Line75.BackColor = System.Drawing.Color.White
        Me.Line75.BorderColor = System.Drawing.Color.Gray
        Me.Line75.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.Line75.ForeColor = System.Drawing.Color.Gray
        Me.Line75.LineDirection = DevExpress.XtraReports.UI.LineDirection.Vertical
        Me.Line75.LocationFloat = New DevExpress.Utils.PointFloat(728.9166!, 513.0002!)
        Me.Line75.Name = "Line75"
        Me.Line75.SizeF = New System.Drawing.SizeF(2.083374!, 27.0!)
        '
        'Text79
        '
        Me.Text79.BackColor = System.Drawing.Color.White
        Me.Text79.BorderColor = System.Drawing.Color.Black
        Me.Text79.CanGrow = False
        Me.Text79.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text79.ForeColor = System.Drawing.Color.Black
        Me.Text79.LocationFloat = New DevExpress.Utils.PointFloat(645.0!, 515.0002!)
        Me.Text79.Name = "Text79"
        Me.Text79.SizeF = New System.Drawing.SizeF(74.0!, 12.0!)
        Me.Text79.Text = "Date"
        Me.Text79.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text80
        '
        Me.Text80.BackColor = System.Drawing.Color.White
        Me.Text80.BorderColor = System.Drawing.Color.Black
        Me.Text80.CanGrow = False
        Me.Text80.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text80.ForeColor = System.Drawing.Color.Black
        Me.Text80.LocationFloat = New DevExpress.Utils.PointFloat(731.0!, 515.0002!)
        Me.Text80.Name = "Text80"
        Me.Text80.SizeF = New System.Drawing.SizeF(64.0!, 12.0!)
        Me.Text80.Text = "Time"
        Me.Text80.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text81
        '
        Me.Text81.BackColor = System.Drawing.Color.White
        Me.Text81.BorderColor = System.Drawing.Color.Black
        Me.Text81.CanGrow = False
        Me.Text81.Font = New System.Drawing.Font("Arial", 5.0!)
        Me.Text81.ForeColor = System.Drawing.Color.Gray
        Me.Text81.LocationFloat = New DevExpress.Utils.PointFloat(645.0!, 533.0002!)
        Me.Text81.Name = "Text81"
        Me.Text81.SizeF = New System.Drawing.SizeF(62.16669!, 7.0!)
        Me.Text81.Text = "DD / MM / YY"
        Me.Text81.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'Text82
        '
        Me.Text82.BackColor = System.Drawing.Color.White
        Me.Text82.BorderColor = System.Drawing.Color.Black
        Me.Text82.CanGrow = False
        Me.Text82.Font = New System.Drawing.Font("Arial", 5.0!)
        Me.Text82.ForeColor = System.Drawing.Color.Gray
        Me.Text82.LocationFloat = New DevExpress.Utils.PointFloat(731.0!, 533.0002!)
        Me.Text82.Name = "Text82"
        Me.Text82.SizeF = New System.Drawing.SizeF(55.99994!, 7.0!)
        Me.Text82.Text = "HH / MM"
        Me.Text82.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'Text83
        '
        Me.Text83.BackColor = System.Drawing.Color.White
        Me.Text83.BorderColor = System.Drawing.Color.Black
        Me.Text83.CanGrow = False
        Me.Text83.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Italic)
        Me.Text83.ForeColor = System.Drawing.Color.Black
        Me.Text83.LocationFloat = New DevExpress.Utils.PointFloat(424.0!, 505.0!)
        Me.Text83.Name = "Text83"
        Me.Text83.SizeF = New System.Drawing.SizeF(208.0!, 12.0!)
        Me.Text83.Text = "Received above shipment in good order and condition"
        Me.Text83.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text85
        '
        Me.Text85.BackColor = System.Drawing.Color.White
        Me.Text85.BorderColor = System.Drawing.Color.Black
        Me.Text85.CanGrow = False
        Me.Text85.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text85.ForeColor = System.Drawing.Color.Black
        Me.Text85.LocationFloat = New DevExpress.Utils.PointFloat(425.0!, 517.0!)
        Me.Text85.Name = "Text85"
        Me.Text85.SizeF = New System.Drawing.SizeF(206.0!, 10.0!)
        Me.Text85.Text = "Receiver's"
        Me.Text85.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text51
        '
        Me.Text51.BackColor = System.Drawing.Color.White
        Me.Text51.BorderColor = System.Drawing.Color.Black
        Me.Text51.CanGrow = False
        Me.Text51.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text51.ForeColor = System.Drawing.Color.Black
        Me.Text51.LocationFloat = New DevExpress.Utils.PointFloat(425.0!, 528.0004!)
        Me.Text51.Name = "Text51"
        Me.Text51.SizeF = New System.Drawing.SizeF(206.0!, 13.99982!)
        Me.Text51.Text = "Signature (Required) X"
        Me.Text51.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Line76
        '
        Me.Line76.BackColor = System.Drawing.Color.White
        Me.Line76.BorderColor = System.Drawing.Color.Silver
        Me.Line76.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.Line76.ForeColor = System.Drawing.Color.Silver
        Me.Line76.LocationFloat = New DevExpress.Utils.PointFloat(23.0!, 562.0!)
        Me.Line76.Name = "Line76"
        Me.Line76.SizeF = New System.Drawing.SizeF(776.0!, 2.0!)
        '
        'Text84
        '
        Me.Text84.BackColor = System.Drawing.Color.White
        Me.Text84.BorderColor = System.Drawing.Color.Black
        Me.Text84.CanGrow = False
        Me.Text84.Font = New System.Drawing.Font("Arial", 3.5!, System.Drawing.FontStyle.Italic)
        Me.Text84.ForeColor = System.Drawing.Color.Black
        Me.Text84.LocationFloat = New DevExpress.Utils.PointFloat(25.0!, 466.0001!)
        Me.Text84.Name = "Text84"
        Me.Text84.SizeF = New System.Drawing.SizeF(388.0!, 14.0!)
        Me.Text84.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text86
        '
        Me.Text86.BackColor = System.Drawing.Color.White
        Me.Text86.BorderColor = System.Drawing.Color.Black
        Me.Text86.CanGrow = False
        Me.Text86.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text86.ForeColor = System.Drawing.Color.Black
        Me.Text86.LocationFloat = New DevExpress.Utils.PointFloat(34.99997!, 496.0!)
        Me.Text86.Name = "Text86"
        Me.Text86.SizeF = New System.Drawing.SizeF(58.58335!, 11.0!)
        Me.Text86.Text = "Shipper's"
        Me.Text86.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text87
        '
        Me.Text87.BackColor = System.Drawing.Color.White
        Me.Text87.BorderColor = System.Drawing.Color.Black
        Me.Text87.CanGrow = False
        Me.Text87.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text87.ForeColor = System.Drawing.Color.Black
        Me.Text87.LocationFloat = New DevExpress.Utils.PointFloat(34.99997!, 483.9999!)
        Me.Text87.Name = "Text87"
        Me.Text87.SizeF = New System.Drawing.SizeF(93.87503!, 10.0!)
        Me.Text87.Text = "Signature (Required) X"
        Me.Text87.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Line77
        '
        Me.Line77.BackColor = System.Drawing.Color.White
        Me.Line77.BorderColor = System.Drawing.Color.Gray
        Me.Line77.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.Line77.ForeColor = System.Drawing.Color.Gray
        Me.Line77.LineDirection = DevExpress.XtraReports.UI.LineDirection.Vertical
        Me.Line77.LocationFloat = New DevExpress.Utils.PointFloat(245.0!, 482.0003!)
        Me.Line77.Name = "Line77"
        Me.Line77.SizeF = New System.Drawing.SizeF(2.083359!, 81.99973!)
        '
        'Text88
        '
        Me.Text88.BackColor = System.Drawing.Color.Silver
        Me.Text88.BorderColor = System.Drawing.Color.Black
        Me.Text88.CanGrow = False
        Me.Text88.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text88.ForeColor = System.Drawing.Color.Black
        Me.Text88.LocationFloat = New DevExpress.Utils.PointFloat(29.0!, 515.0002!)
        Me.Text88.Name = "Text88"
        Me.Text88.SizeF = New System.Drawing.SizeF(79.99999!, 12.00006!)
        Me.Text88.StylePriority.UseBackColor = False
        Me.Text88.Text = "Received By Quadetro"
        Me.Text88.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text89
        '
        Me.Text89.BackColor = System.Drawing.Color.Silver
        Me.Text89.BorderColor = System.Drawing.Color.Black
        Me.Text89.CanGrow = False
        Me.Text89.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text89.ForeColor = System.Drawing.Color.Black
        Me.Text89.LocationFloat = New DevExpress.Utils.PointFloat(32.0!, 540.0002!)
        Me.Text89.Name = "Text89"
        Me.Text89.SizeF = New System.Drawing.SizeF(103.9583!, 15.0!)
        Me.Text89.StylePriority.UseBackColor = False
        Me.Text89.Text = "Collection location"
        Me.Text89.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text90
        '
        Me.Text90.BackColor = System.Drawing.Color.Silver
        Me.Text90.BorderColor = System.Drawing.Color.Black
        Me.Text90.CanGrow = False
        Me.Text90.Font = New System.Drawing.Font("Arial", 5.0!)
        Me.Text90.ForeColor = System.Drawing.Color.Black
        Me.Text90.LocationFloat = New DevExpress.Utils.PointFloat(41.0!, 555.0002!)
        Me.Text90.Name = "Text90"
        Me.Text90.SizeF = New System.Drawing.SizeF(52.58334!, 7.0!)
        Me.Text90.StylePriority.UseBackColor = False
        Me.Text90.Text = " Shipper's Door"
        Me.Text90.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text91
        '
        Me.Text91.BackColor = System.Drawing.Color.Silver
        Me.Text91.BorderColor = System.Drawing.Color.Black
        Me.Text91.CanGrow = False
        Me.Text91.Font = New System.Drawing.Font("Arial", 5.0!)
        Me.Text91.ForeColor = System.Drawing.Color.Black
        Me.Text91.LocationFloat = New DevExpress.Utils.PointFloat(113.0!, 555.0002!)
        Me.Text91.Name = "Text91"
        Me.Text91.SizeF = New System.Drawing.SizeF(61.0!, 7.0!)
        Me.Text91.StylePriority.UseBackColor = False
        Me.Text91.Text = " Quadetro Terminal"
        Me.Text91.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text92
        '
        Me.Text92.BackColor = System.Drawing.Color.Silver
        Me.Text92.BorderColor = System.Drawing.Color.Black
        Me.Text92.CanGrow = False
        Me.Text92.Font = New System.Drawing.Font("Arial", 5.0!)
        Me.Text92.ForeColor = System.Drawing.Color.Black
        Me.Text92.LocationFloat = New DevExpress.Utils.PointFloat(203.9167!, 555.0!)
        Me.Text92.Name = "Text92"
        Me.Text92.SizeF = New System.Drawing.SizeF(27.08331!, 7.0!)
        Me.Text92.StylePriority.UseBackColor = False
        Me.Text92.Text = " Other"
        Me.Text92.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text93
        '
        Me.Text93.BackColor = System.Drawing.Color.White
        Me.Text93.BorderColor = System.Drawing.Color.Black
        Me.Text93.CanGrow = False
        Me.Text93.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text93.ForeColor = System.Drawing.Color.Black
        Me.Text93.LocationFloat = New DevExpress.Utils.PointFloat(250.9166!, 483.9999!)
        Me.Text93.Name = "Text93"
        Me.Text93.SizeF = New System.Drawing.SizeF(40.0!, 11.0!)
        Me.Text93.Text = "Date"
        Me.Text93.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text94
        '
        Me.Text94.BackColor = System.Drawing.Color.Silver
        Me.Text94.BorderColor = System.Drawing.Color.Black
        Me.Text94.CanGrow = False
        Me.Text94.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text94.ForeColor = System.Drawing.Color.Black
        Me.Text94.LocationFloat = New DevExpress.Utils.PointFloat(250.9166!, 515.0002!)
        Me.Text94.Name = "Text94"
        Me.Text94.SizeF = New System.Drawing.SizeF(54.00002!, 11.0!)
        Me.Text94.StylePriority.UseBackColor = False
        Me.Text94.Text = "Date"
        Me.Text94.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text95
        '
        Me.Text95.BackColor = System.Drawing.Color.Silver
        Me.Text95.BorderColor = System.Drawing.Color.Black
        Me.Text95.CanGrow = False
        Me.Text95.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text95.ForeColor = System.Drawing.Color.Black
        Me.Text95.LocationFloat = New DevExpress.Utils.PointFloat(348.9999!, 514.0001!)
        Me.Text95.Name = "Text95"
        Me.Text95.SizeF = New System.Drawing.SizeF(48.00006!, 12.00006!)
        Me.Text95.StylePriority.UseBackColor = False
        Me.Text95.Text = "Time"
        Me.Text95.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text96
        '
        Me.Text96.BackColor = System.Drawing.Color.White
        Me.Text96.BorderColor = System.Drawing.Color.Black
        Me.Text96.CanGrow = False
        Me.Text96.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text96.ForeColor = System.Drawing.Color.Black
        Me.Text96.LocationFloat = New DevExpress.Utils.PointFloat(349.0!, 482.0!)
        Me.Text96.Name = "Text96"
        Me.Text96.SizeF = New System.Drawing.SizeF(48.00003!, 9.0!)
        Me.Text96.Text = "Time"
        Me.Text96.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text97
        '
        Me.Text97.BackColor = System.Drawing.Color.Silver
        Me.Text97.BorderColor = System.Drawing.Color.Black
        Me.Text97.CanGrow = False
        Me.Text97.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text97.ForeColor = System.Drawing.Color.Black
        Me.Text97.LocationFloat = New DevExpress.Utils.PointFloat(247.0833!, 540.0002!)
        Me.Text97.Name = "Text97"
        Me.Text97.SizeF = New System.Drawing.SizeF(147.0!, 9.000061!)
        Me.Text97.StylePriority.UseBackColor = False
        Me.Text97.Text = "Collection Ref"
        Me.Text97.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text98
        '
        Me.Text98.BackColor = System.Drawing.Color.Silver
        Me.Text98.BorderColor = System.Drawing.Color.Black
        Me.Text98.CanGrow = False
        Me.Text98.Font = New System.Drawing.Font("Arial", 5.0!)
        Me.Text98.ForeColor = System.Drawing.Color.White
        Me.Text98.LocationFloat = New DevExpress.Utils.PointFloat(376.0!, 529.0001!)
        Me.Text98.Name = "Text98"
        Me.Text98.SizeF = New System.Drawing.SizeF(35.0!, 7.0!)
        Me.Text98.StylePriority.UseBackColor = False
        Me.Text98.Text = "HH / MM"
        Me.Text98.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text99
        '
        Me.Text99.BackColor = System.Drawing.Color.White
        Me.Text99.BorderColor = System.Drawing.Color.Black
        Me.Text99.CanGrow = False
        Me.Text99.Font = New System.Drawing.Font("Arial", 5.0!)
        Me.Text99.ForeColor = System.Drawing.Color.Silver
        Me.Text99.LocationFloat = New DevExpress.Utils.PointFloat(376.0!, 489.0!)
        Me.Text99.Name = "Text99"
        Me.Text99.SizeF = New System.Drawing.SizeF(35.0!, 7.0!)
        Me.Text99.Text = "HH / MM"
        Me.Text99.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Text100
        '
        Me.Text100.BackColor = System.Drawing.Color.White
        Me.Text100.BorderColor = System.Drawing.Color.Black
        Me.Text100.CanGrow = False
        Me.Text100.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text100.ForeColor = System.Drawing.Color.Black
        Me.Text100.LocationFloat = New DevExpress.Utils.PointFloat(425.0!, 547.0!)
        Me.Text100.Name = "Text100"
        Me.Text100.SizeF = New System.Drawing.SizeF(165.0002!, 11.00012!)
        Me.Text100.Text = "Name (Please Print)"
        Me.Text100.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Line6
        '
        Me.Line6.BackColor = System.Drawing.Color.White
        Me.Line6.BorderColor = System.Drawing.Color.Gray
        Me.Line6.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.Line6.ForeColor = System.Drawing.Color.Gray
        Me.Line6.LineDirection = DevExpress.XtraReports.UI.LineDirection.Vertical
        Me.Line6.LocationFloat = New DevExpress.Utils.PointFloat(215.9167!, 276.0!)
        Me.Line6.Name = "Line6"
        Me.Line6.SizeF = New System.Drawing.SizeF(2.0!, 23.0!)
        '
        'PrintTime1
        '
        Me.PrintTime1.BackColor = System.Drawing.Color.White
        Me.PrintTime1.BorderColor = System.Drawing.Color.Black
        Me.PrintTime1.CanGrow = False
        Me.PrintTime1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ShipmentDate", "{0:HH:mm}")})
        Me.PrintTime1.Font = New System.Drawing.Font("Arial", 6.5!, System.Drawing.FontStyle.Bold)
        Me.PrintTime1.ForeColor = System.Drawing.Color.Black
        Me.PrintTime1.LocationFloat = New DevExpress.Utils.PointFloat(340.4584!, 496.0!)
        Me.PrintTime1.Name = "PrintTime1"
        Me.PrintTime1.SizeF = New System.Drawing.SizeF(69.45819!, 12.99985!)
        Me.PrintTime1.StylePriority.UseFont = False
        Me.PrintTime1.Text = "PrintTime1"
        Me.PrintTime1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'COD1
        '
        Me.COD1.BackColor = System.Drawing.Color.White
        Me.COD1.BorderColor = System.Drawing.Color.Black
        Me.COD1.CanGrow = False
        Me.COD1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.COD1.ForeColor = System.Drawing.Color.Black
        Me.COD1.LocationFloat = New DevExpress.Utils.PointFloat(613.0001!, 430.0!)
        Me.COD1.Name = "COD1"
        Me.COD1.SizeF = New System.Drawing.SizeF(11.0!, 11.0!)
        Me.COD1.Text = "Untranslated"
        Me.COD1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'Line7
        '
        Me.Line7.BackColor = System.Drawing.Color.White
        Me.Line7.BorderColor = System.Drawing.Color.Gray
        Me.Line7.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.Line7.ForeColor = System.Drawing.Color.Gray
        Me.Line7.LineDirection = DevExpress.XtraReports.UI.LineDirection.Vertical
        Me.Line7.LocationFloat = New DevExpress.Utils.PointFloat(263.0!, 422.0001!)
        Me.Line7.Name = "Line7"
        Me.Line7.SizeF = New System.Drawing.SizeF(2.083344!, 33.99997!)
        '
        'Line8
        '
        Me.Line8.BackColor = System.Drawing.Color.White
        Me.Line8.BorderColor = System.Drawing.Color.Gray
        Me.Line8.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.Line8.ForeColor = System.Drawing.Color.Gray
        Me.Line8.LineDirection = DevExpress.XtraReports.UI.LineDirection.Vertical
        Me.Line8.LocationFloat = New DevExpress.Utils.PointFloat(235.0!, 299.0!)
        Me.Line8.Name = "Line8"
        Me.Line8.SizeF = New System.Drawing.SizeF(2.083344!, 57.00012!)
        '
        'Text105
        '
        Me.Text105.BackColor = System.Drawing.Color.White
        Me.Text105.BorderColor = System.Drawing.Color.Black
        Me.Text105.CanGrow = False
        Me.Text105.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Text105.ForeColor = System.Drawing.Color.Black
        Me.Text105.LocationFloat = New DevExpress.Utils.PointFloat(466.0!, 7.000017!)
        Me.Text105.Multiline = True
        Me.Text105.Name = "Text105"
        Me.Text105.SizeF = New System.Drawing.SizeF(94.0!, 20.54164!)
        Me.Text105.StylePriority.UseTextAlignment = False
        Me.Text105.Text = " FORWARDED " & Global.Microsoft.VisualBasic.ChrW(10) & "AIRWAY BILL"
        Me.Text105.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'XrBarCode1
        '
        Me.XrBarCode1.Alignment = DevExpress.XtraPrinting.TextAlignment.TopJustify
        Me.XrBarCode1.AutoModule = True
        Me.XrBarCode1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "WaybillNumber", "{0:#}")})
        Me.XrBarCode1.Font = New System.Drawing.Font("Arial", 11.0!)
        Me.XrBarCode1.LocationFloat = New DevExpress.Utils.PointFloat(567.0834!, 8.000017!)
        Me.XrBarCode1.Module = 1.0!
        Me.XrBarCode1.Name = "XrBarCode1"
        Me.XrBarCode1.Padding = New DevExpress.XtraPrinting.PaddingInfo(10, 10, 0, 0, 100.0!)
        Me.XrBarCode1.SizeF = New System.Drawing.SizeF(234.9167!, 58.0!)
        Me.XrBarCode1.StylePriority.UseFont = False
        Me.XrBarCode1.StylePriority.UseTextAlignment = False
        Me.XrBarCode1.Symbology = Code128Generator1
        Me.XrBarCode1.Text = "[WaybillNumber]"
        Me.XrBarCode1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomCenter
        '
        'Box50
        '
        Me.Box50.BackColor = System.Drawing.Color.Silver
        Me.Box50.BorderColor = System.Drawing.Color.Silver
        Me.Box50.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.Box50.LocationFloat = New DevExpress.Utils.PointFloat(23.0!, 264.0!)
        Me.Box50.Name = "Box50"
        Me.Box50.SizeF = New System.Drawing.SizeF(395.0001!, 12.0!)
        Me.Box50.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Box59
        '
        Me.Box59.BackColor = System.Drawing.Color.Silver
        Me.Box59.BorderColor = System.Drawing.Color.Silver
        Me.Box59.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.Box59.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.Box59.LocationFloat = New DevExpress.Utils.PointFloat(23.0!, 69.0!)
        Me.Box59.Name = "Box59"
        Me.Box59.SizeF = New System.Drawing.SizeF(397.0!, 10.00001!)
        Me.Box59.StylePriority.UseFont = False
        Me.Box59.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Box58
        '
        Me.Box58.BackColor = System.Drawing.Color.Silver
        Me.Box58.BorderColor = System.Drawing.Color.Silver
        Me.Box58.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.Box58.LocationFloat = New DevExpress.Utils.PointFloat(418.0!, 106.0!)
        Me.Box58.Name = "Box58"
        Me.Box58.SizeF = New System.Drawing.SizeF(382.0!, 11.0!)
        Me.Box58.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Field78
        '
        Me.Field78.BackColor = System.Drawing.Color.Silver
        Me.Field78.BorderColor = System.Drawing.Color.Black
        Me.Field78.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ProductType")})
        Me.Field78.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Field78.ForeColor = System.Drawing.Color.Black
        Me.Field78.LocationFloat = New DevExpress.Utils.PointFloat(509.0418!, 238.0!)
        Me.Field78.Name = "Field78"
        Me.Field78.SizeF = New System.Drawing.SizeF(60.0834!, 15.99998!)
        Me.Field78.StylePriority.UseBackColor = False
        Me.Field78.StylePriority.UseFont = False
        Me.Field78.Text = "Field78"
        Me.Field78.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'Box54
        '
        Me.Box54.BackColor = System.Drawing.Color.Silver
        Me.Box54.BorderColor = System.Drawing.Color.Silver
        Me.Box54.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.Box54.LocationFloat = New DevExpress.Utils.PointFloat(418.0!, 207.0!)
        Me.Box54.Name = "Box54"
        Me.Box54.SizeF = New System.Drawing.SizeF(184.9999!, 98.99994!)
        Me.Box54.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Box55
        '
        Me.Box55.BackColor = System.Drawing.Color.Silver
        Me.Box55.BorderColor = System.Drawing.Color.Silver
        Me.Box55.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.Box55.LocationFloat = New DevExpress.Utils.PointFloat(605.0!, 297.0!)
        Me.Box55.Name = "Box55"
        Me.Box55.SizeF = New System.Drawing.SizeF(195.0!, 9.0!)
        Me.Box55.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Box56
        '
        Me.Box56.BackColor = System.Drawing.Color.Silver
        Me.Box56.BorderColor = System.Drawing.Color.Silver
        Me.Box56.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.Box56.LocationFloat = New DevExpress.Utils.PointFloat(603.0!, 386.9999!)
        Me.Box56.Name = "Box56"
    End Sub

End Class
