Imports DevExpress.XtraReports.UI

Partial Class AWBLaser_AMM_23278
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
