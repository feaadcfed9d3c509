' Export plugin for pickups: it loads the pickup records with the requested IDs and passes them,
' with the template and headers, to ExportPluginHelper.Export, which builds the file.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.Lib.Framework
Public Class PickupsExportPlugin : Implements IExportPlugin

    Public Sub ExportData(IDs As List(Of Integer), FullExportTemplateRecord As FullExportTemplateRecord, ColumnsHeaders As List(Of Tuple(Of Integer, String))) Implements IExportPlugin.ExportData


        ' Records whose DefaultPickup is True are filtered out even when their ID is in IDs, so
        ' the file can hold fewer rows than the IDs given.
        Dim PickupRecords As List(Of PickupRecord) = PickupService.SearchPickupRecords(
                New SearchOptions With {.FilterOptions =
                   New List(Of FilterByOptions) From {
                        New FilterByOptions("ID", FilterByOptions.FilterOperatorOptions.EqualsToList, IDs),
                        New FilterByOptions("DefaultPickup", FilterByOptions.FilterOperatorOptions.EqualsTo, False)
                                                       }})

        ExportPluginHelper.Export(PickupRecords, FullExportTemplateRecord, ColumnsHeaders)

    End Sub
End Class
