Imports Elsazo.ClientApps.ClicktoShip.DBs

''' <summary>
''' Public class with no members, so it carries no state or behavior.
''' </summary>
Public Class UpgradeTasks

End Class
