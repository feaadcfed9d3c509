Partial Class AWBLaser_ACC_10011
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
