Partial Class AWBLaser_DAM
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
