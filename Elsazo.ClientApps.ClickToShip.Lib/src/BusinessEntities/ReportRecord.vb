' Names one report by its name and ID string and groups it under a ReportsService ReportCategory.
Imports Elsazo.ClientApps.ClickToShip.Lib.Services.ReportsService

Namespace BusinessEntities

    Public Class ReportRecord
        Public Property Name As String
        Public Property ID As String
        Public Property Category As ReportCategory

        Public Sub New()

        End Sub
    End Class

End Namespace
