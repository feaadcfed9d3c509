Partial Class AWBLaser_DXB_24000
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
