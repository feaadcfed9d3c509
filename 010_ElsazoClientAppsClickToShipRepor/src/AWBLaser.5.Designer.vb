Partial Class AWBLaser
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
