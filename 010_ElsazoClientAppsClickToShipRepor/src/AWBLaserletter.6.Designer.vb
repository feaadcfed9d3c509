Partial Class AWBLaserletter
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
