Imports Microsoft.VisualBasic
Partial Class AWBLaserA5

    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
