Partial Class AWBLaser_AMM_23279
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
