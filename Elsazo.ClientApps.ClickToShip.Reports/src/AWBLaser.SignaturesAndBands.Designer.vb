Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting.BarCode


Partial Public Class AWBLaser
    Inherits DevExpress.XtraReports.UI.XtraReport

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AWBLaser))
        Dim Symbology1 As DevExpress.XtraPrinting.BarCode.Code128Generator = New DevExpress.XtraPrinting.BarCode.Code128Generator()
        '
        'Text78
        '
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
        Me.Text28.LocationFloat = New DevExpress.Utils.PointFloat(628.0001!, 460.9999!)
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
        Me.Line73.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        Me.Line73.LocationFloat = New DevExpress.Utils.PointFloat(259.0!, 226.0!)
        Me.Line73.Name = "Line73"
        Me.Line73.SizeF = New System.Drawing.SizeF(2.083344!, 22.99998!)
        '
        'Line74
        '
        Me.Line74.BackColor = System.Drawing.Color.White
        Me.Line74.BorderColor = System.Drawing.Color.Gray
        Me.Line74.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.Line74.ForeColor = System.Drawing.Color.Gray
        Me.Line74.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        Me.Line74.LocationFloat = New DevExpress.Utils.PointFloat(640.9167!, 497.0002!)
        Me.Line74.Name = "Line74"
        Me.Line74.SizeF = New System.Drawing.SizeF(2.083313!, 29.00006!)
        '
        'Line75
        '
        Me.Line75.BackColor = System.Drawing.Color.White
        Me.Line75.BorderColor = System.Drawing.Color.Gray
        Me.Line75.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.Line75.ForeColor = System.Drawing.Color.Gray
        Me.Line75.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        Me.Line75.LocationFloat = New DevExpress.Utils.PointFloat(728.9166!, 499.0002!)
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
        Me.Text79.LocationFloat = New DevExpress.Utils.PointFloat(645.0!, 501.0002!)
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
        Me.Text80.LocationFloat = New DevExpress.Utils.PointFloat(731.0!, 501.0002!)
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
        Me.Text81.LocationFloat = New DevExpress.Utils.PointFloat(645.0!, 519.0002!)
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
        Me.Text82.LocationFloat = New DevExpress.Utils.PointFloat(731.0!, 519.0002!)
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
        Me.Text83.LocationFloat = New DevExpress.Utils.PointFloat(424.0!, 491.0!)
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
        Me.Text85.LocationFloat = New DevExpress.Utils.PointFloat(425.0!, 503.0!)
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
        Me.Text51.LocationFloat = New DevExpress.Utils.PointFloat(425.0!, 514.0004!)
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
        Me.Line76.LocationFloat = New DevExpress.Utils.PointFloat(23.0!, 548.0!)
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
        Me.Text84.LocationFloat = New DevExpress.Utils.PointFloat(25.0!, 452.0001!)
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
        Me.Text86.LocationFloat = New DevExpress.Utils.PointFloat(34.99997!, 482.0!)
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
        Me.Text87.LocationFloat = New DevExpress.Utils.PointFloat(34.99997!, 469.9999!)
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
        Me.Line77.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        Me.Line77.LocationFloat = New DevExpress.Utils.PointFloat(245.0!, 468.0003!)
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
        Me.Text88.LocationFloat = New DevExpress.Utils.PointFloat(29.0!, 501.0002!)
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
        Me.Text89.LocationFloat = New DevExpress.Utils.PointFloat(32.0!, 526.0002!)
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
        Me.Text90.LocationFloat = New DevExpress.Utils.PointFloat(41.0!, 541.0002!)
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
        Me.Text91.LocationFloat = New DevExpress.Utils.PointFloat(113.0!, 541.0002!)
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
        Me.Text92.LocationFloat = New DevExpress.Utils.PointFloat(203.9167!, 541.0!)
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
        Me.Text93.LocationFloat = New DevExpress.Utils.PointFloat(250.9166!, 469.9999!)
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
        Me.Text94.LocationFloat = New DevExpress.Utils.PointFloat(250.9166!, 501.0002!)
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
        Me.Text95.LocationFloat = New DevExpress.Utils.PointFloat(348.9999!, 500.0001!)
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
        Me.Text96.LocationFloat = New DevExpress.Utils.PointFloat(349.0!, 468.0!)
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
        Me.Text97.LocationFloat = New DevExpress.Utils.PointFloat(247.0833!, 526.0002!)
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
        Me.Text98.LocationFloat = New DevExpress.Utils.PointFloat(376.0!, 515.0001!)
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
        Me.Text99.LocationFloat = New DevExpress.Utils.PointFloat(376.0!, 475.0!)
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
        Me.Text100.LocationFloat = New DevExpress.Utils.PointFloat(425.0!, 533.0!)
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
        Me.Line6.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        Me.Line6.LocationFloat = New DevExpress.Utils.PointFloat(215.9167!, 262.0!)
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
        Me.PrintTime1.LocationFloat = New DevExpress.Utils.PointFloat(340.4584!, 482.0!)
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
        Me.COD1.LocationFloat = New DevExpress.Utils.PointFloat(613.0001!, 416.0!)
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
        Me.Line7.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        Me.Line7.LocationFloat = New DevExpress.Utils.PointFloat(263.0!, 408.0001!)
        Me.Line7.Name = "Line7"
        Me.Line7.SizeF = New System.Drawing.SizeF(2.083344!, 33.99997!)
        '
        'Line8
        '
        Me.Line8.BackColor = System.Drawing.Color.White
        Me.Line8.BorderColor = System.Drawing.Color.Gray
        Me.Line8.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.Line8.ForeColor = System.Drawing.Color.Gray
        Me.Line8.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        Me.Line8.LocationFloat = New DevExpress.Utils.PointFloat(235.0!, 285.0!)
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
        Me.Text105.LocationFloat = New DevExpress.Utils.PointFloat(321.0!, 7.000017!)
        Me.Text105.Multiline = True
        Me.Text105.Name = "Text105"
        Me.Text105.SizeF = New System.Drawing.SizeF(220.0!, 28.54164!)
        Me.Text105.StylePriority.UseTextAlignment = False
        Me.Text105.Text = " FORWARDED " & Global.Microsoft.VisualBasic.ChrW(10) & "AIRWAY BILL"
        Me.Text105.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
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
        'XrBarCode1
        '
        Me.XrBarCode1.Alignment = DevExpress.XtraPrinting.TextAlignment.TopJustify
        Me.XrBarCode1.AutoModule = True
        Me.XrBarCode1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "WaybillNumber", "{0:#,#}")})
        Me.XrBarCode1.Font = New System.Drawing.Font("Arial", 11.0!)
        Me.XrBarCode1.LocationFloat = New DevExpress.Utils.PointFloat(542.0834!, 2.000022!)
        Me.XrBarCode1.Module = 1.0!
        Me.XrBarCode1.Name = "XrBarCode1"
        Me.XrBarCode1.Padding = New DevExpress.XtraPrinting.PaddingInfo(10, 10, 0, 0, 100.0!)
        Me.XrBarCode1.SizeF = New System.Drawing.SizeF(270.9167!, 99.99997!)
        Me.XrBarCode1.StylePriority.UseFont = False
        Me.XrBarCode1.StylePriority.UseTextAlignment = False
        Me.XrBarCode1.Symbology = Symbology1
        Me.XrBarCode1.Text = "[WaybillNumber]"
        Me.XrBarCode1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomCenter
        '
        'Box50
        '
        Me.Box50.BackColor = System.Drawing.Color.Silver
        Me.Box50.BorderColor = System.Drawing.Color.Silver
        Me.Box50.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Box50.LocationFloat = New DevExpress.Utils.PointFloat(23.0!, 250.0!)
        Me.Box50.Name = "Box50"
        Me.Box50.SizeF = New System.Drawing.SizeF(395.0001!, 12.0!)
        Me.Box50.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Box59
        '
        Me.Box59.BackColor = System.Drawing.Color.Silver
        Me.Box59.BorderColor = System.Drawing.Color.Silver
        Me.Box59.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Box59.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.Box59.LocationFloat = New DevExpress.Utils.PointFloat(23.0!, 55.0!)
        Me.Box59.Name = "Box59"
        Me.Box59.SizeF = New System.Drawing.SizeF(397.0!, 10.00001!)
        Me.Box59.StylePriority.UseFont = False
        Me.Box59.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Box58
        '
        Me.Box58.BackColor = System.Drawing.Color.Silver
        Me.Box58.BorderColor = System.Drawing.Color.Silver
        Me.Box58.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Box58.LocationFloat = New DevExpress.Utils.PointFloat(418.0!, 104.0!)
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
        Me.Field78.LocationFloat = New DevExpress.Utils.PointFloat(509.0418!, 224.0!)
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
        Me.Box54.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Box54.LocationFloat = New DevExpress.Utils.PointFloat(418.0!, 193.0!)
        Me.Box54.Name = "Box54"
        Me.Box54.SizeF = New System.Drawing.SizeF(184.9999!, 98.99994!)
        Me.Box54.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Box55
        '
        Me.Box55.BackColor = System.Drawing.Color.Silver
        Me.Box55.BorderColor = System.Drawing.Color.Silver
        Me.Box55.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Box55.LocationFloat = New DevExpress.Utils.PointFloat(605.0!, 283.0!)
        Me.Box55.Name = "Box55"
        Me.Box55.SizeF = New System.Drawing.SizeF(195.0!, 9.0!)
        Me.Box55.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Box56
        '
        Me.Box56.BackColor = System.Drawing.Color.Silver
        Me.Box56.BorderColor = System.Drawing.Color.Silver
        Me.Box56.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Box56.LocationFloat = New DevExpress.Utils.PointFloat(603.0!, 372.9999!)
        Me.Box56.Name = "Box56"
        Me.Box56.SizeF = New System.Drawing.SizeF(197.0!, 10.00003!)
        Me.Box56.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Box57
        '
        Me.Box57.BackColor = System.Drawing.Color.Silver
        Me.Box57.BorderColor = System.Drawing.Color.Silver
        Me.Box57.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Box57.LocationFloat = New DevExpress.Utils.PointFloat(420.0!, 479.0!)
        Me.Box57.Name = "Box57"
        Me.Box57.SizeF = New System.Drawing.SizeF(378.0!, 12.00003!)
        Me.Box57.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Box52
        '
        Me.Box52.BackColor = System.Drawing.Color.Silver
        Me.Box52.BorderColor = System.Drawing.Color.Silver
        Me.Box52.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Box52.LocationFloat = New DevExpress.Utils.PointFloat(23.0!, 440.0!)
        Me.Box52.Name = "Box52"
        Me.Box52.SizeF = New System.Drawing.SizeF(395.0!, 10.99997!)
        Me.Box52.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Box53
        '
        Me.Box53.BackColor = System.Drawing.Color.Silver
        Me.Box53.BorderColor = System.Drawing.Color.Silver
        Me.Box53.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Box53.LocationFloat = New DevExpress.Utils.PointFloat(23.0!, 497.0002!)
        Me.Box53.Name = "Box53"
        Me.Box53.SizeF = New System.Drawing.SizeF(395.0!, 52.99982!)
        Me.Box53.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Field4
        '
        Me.Field4.BackColor = System.Drawing.Color.White
        Me.Field4.BorderColor = System.Drawing.Color.Black
        Me.Field4.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ShipperAccountNumber")})
        Me.Field4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Field4.ForeColor = System.Drawing.Color.Black
        Me.Field4.LocationFloat = New DevExpress.Utils.PointFloat(40.0!, 77.00005!)
        Me.Field4.Name = "Field4"
        Me.Field4.SizeF = New System.Drawing.SizeF(159.0!, 11.99994!)
        Me.Field4.StylePriority.UseFont = False
        Me.Field4.Text = "Field4"
        Me.Field4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Field3
        '
        Me.Field3.BackColor = System.Drawing.Color.White
        Me.Field3.BorderColor = System.Drawing.Color.Black
        Me.Field3.CanGrow = False
        Me.Field3.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ShipperReference")})
        Me.Field3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Field3.ForeColor = System.Drawing.Color.Black
        Me.Field3.LocationFloat = New DevExpress.Utils.PointFloat(250.9166!, 77.00005!)
        Me.Field3.Name = "Field3"
        Me.Field3.SizeF = New System.Drawing.SizeF(156.0834!, 11.99997!)
        Me.Field3.StylePriority.UseFont = False
        Me.Field3.Text = "Field3"
        Me.Field3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Field50
        '
        Me.Field50.BackColor = System.Drawing.Color.White
        Me.Field50.BorderColor = System.Drawing.Color.Black
        Me.Field50.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ShipperName")})
        Me.Field50.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Field50.ForeColor = System.Drawing.Color.Black
        Me.Field50.LocationFloat = New DevExpress.Utils.PointFloat(41.0!, 105.0!)
        Me.Field50.Name = "Field50"
        Me.Field50.SizeF = New System.Drawing.SizeF(166.0!, 12.99999!)
        Me.Field50.StylePriority.UseFont = False
        Me.Field50.Text = "Field50"
        Me.Field50.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Field69
        '
        Me.Field69.BackColor = System.Drawing.Color.White
        Me.Field69.BorderColor = System.Drawing.Color.Black
        Me.Field69.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ShipperPhone")})
        Me.Field69.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Field69.ForeColor = System.Drawing.Color.Black
        Me.Field69.LocationFloat = New DevExpress.Utils.PointFloat(243.0!, 104.0!)
        Me.Field69.Name = "Field69"
        Me.Field69.SizeF = New System.Drawing.SizeF(159.4584!, 11.00003!)
        Me.Field69.StylePriority.UseFont = False
        Me.Field69.Text = "Field69"
        Me.Field69.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Box46
        '
        Me.Box46.BackColor = System.Drawing.Color.White
        Me.Box46.BorderColor = System.Drawing.Color.Gray
        Me.Box46.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Box46.LocationFloat = New DevExpress.Utils.PointFloat(426.0001!, 456.0!)
        Me.Box46.Name = "Box46"
        Me.Box46.SizeF = New System.Drawing.SizeF(50.99997!, 20.99997!)
        Me.Box46.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Box1
        '
        Me.Box1.BackColor = System.Drawing.Color.White
        Me.Box1.BorderColor = System.Drawing.Color.Gray
        Me.Box1.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Box1.LocationFloat = New DevExpress.Utils.PointFloat(435.0!, 347.0!)
        Me.Box1.Name = "Box1"
        Me.Box1.SizeF = New System.Drawing.SizeF(9.0!, 9.0!)
        Me.Box1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Box2
        '
        Me.Box2.BackColor = System.Drawing.Color.White
        Me.Box2.BorderColor = System.Drawing.Color.Gray
        Me.Box2.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Box2.LocationFloat = New DevExpress.Utils.PointFloat(435.0!, 331.0001!)
        Me.Box2.Name = "Box2"
        Me.Box2.SizeF = New System.Drawing.SizeF(9.0!, 9.0!)
        Me.Box2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel6
        '
        Me.XrLabel6.Font = New System.Drawing.Font("Arial", 6.5!, System.Drawing.FontStyle.Bold)
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(435.0!, 360.0!)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(9.0!, 14.00006!)
        Me.XrLabel6.StylePriority.UseFont = False
        Me.XrLabel6.Text = "X"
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
        'FormattingRule1
        '
        Me.FormattingRule1.Condition = "iif([PaymentMethod]='P',TRUE,FALSE)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.FormattingRule1.Name = "FormattingRule1"
        '
        'FormattingRule2
        '
        Me.FormattingRule2.Condition = "iif([PaymentMethod]='C',TRUE,FALSE)"
        Me.FormattingRule2.Name = "FormattingRule2"
        '
        'TopMarginBand1
        '
        Me.TopMarginBand1.HeightF = 15.0!
        Me.TopMarginBand1.Name = "TopMarginBand1"
        '
        'BottomMarginBand1
        '
        Me.BottomMarginBand1.HeightF = 70.0!
        Me.BottomMarginBand1.Name = "BottomMarginBand1"
        '
        'FormattingRule3
        '
        Me.FormattingRule3.Condition = "iif([PaymentMethod]='P',TRUE,FALSE)"
        Me.FormattingRule3.Name = "FormattingRule3"
        '
        'XrControlStyle1
        '
        Me.XrControlStyle1.Name = "XrControlStyle1"
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel10, Me.XrLabel9, Me.XrLabel8})
        Me.PageFooter.HeightF = 450.0!
        Me.PageFooter.Name = "PageFooter"
        '
        'XrLabel10
        '
        Me.XrLabel10.Font = New System.Drawing.Font("Times New Roman", 4.0!)
        Me.XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(420.0!, 26.45836!)
        Me.XrLabel10.Multiline = True
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel10.SizeF = New System.Drawing.SizeF(382.0001!, 423.5416!)
        Me.XrLabel10.StylePriority.UseFont = False
        Me.XrLabel10.Text = resources.GetString("XrLabel10.Text")
        '
        'XrLabel9
        '
        Me.XrLabel9.Font = New System.Drawing.Font("Times New Roman", 4.0!)
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(28.00012!, 26.45836!)
        Me.XrLabel9.Multiline = True
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(385.9999!, 423.5416!)
        Me.XrLabel9.StylePriority.UseFont = False
        Me.XrLabel9.Text = resources.GetString("XrLabel9.Text")
        '
        'XrLabel8
        '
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
        '
        'CalculatedField1
        '
        Me.CalculatedField1.Expression = "Iif([CODValue]=0,'' ,'X' )"
        Me.CalculatedField1.Name = "CalculatedField1"
        '
        'CalculatedField2
        '
        Me.CalculatedField2.Expression = "Iif(Len([RecipientReference])<=5, [RecipientReference], Substring([RecipientRef" &
"erence], Len([RecipientReference]) - 5, 5))"
        Me.CalculatedField2.Name = "CalculatedField2"
        '
        'BindingSource1
        '
        Me.BindingSource1.DataSource = GetType(Global.Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities.WaybillReport)
        '
        'AWBLaser
        '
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
