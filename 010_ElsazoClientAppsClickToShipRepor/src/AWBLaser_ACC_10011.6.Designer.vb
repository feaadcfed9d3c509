Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Partial Class AWBLaser_ACC_10011
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
