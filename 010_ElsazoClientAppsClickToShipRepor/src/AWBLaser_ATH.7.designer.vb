Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports DevExpress.XtraReports.UI

Partial Class AWBLaser_ATH
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
