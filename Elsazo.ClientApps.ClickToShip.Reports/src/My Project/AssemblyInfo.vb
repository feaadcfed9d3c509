' The reports module's version, which UpgradingService reads from ClickToShipReports.dll.
<Assembly: Elsazo.ClientApps.ClickToShip.Lib.AssemblyVersionAttrib(6048)>
