Imports DevExpress.XtraReports.Parameters
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting

Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Partial Public Class AWBLaser_AMM_23278
    Inherits DevExpress.XtraReports.UI.XtraReport

#Region " Auto Inserted Code "

#End Region

End Class
