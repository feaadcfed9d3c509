Partial Class AWBLaser_ATH
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
