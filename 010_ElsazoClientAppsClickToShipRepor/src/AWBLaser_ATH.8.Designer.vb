Partial Public Class AWBLaser_ATH
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
