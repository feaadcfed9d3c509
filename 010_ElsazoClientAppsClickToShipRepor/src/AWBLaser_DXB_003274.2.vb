Partial Public Class AWBLaser_DXB_003274
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
