' Export plugin for waybills: it fetches the waybill records whose ID is in IDs and hands them to
' ExportPluginHelper.Export, which writes the file in the template's format.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.Lib.Framework
Public Class WaybillsExportPlugin : Implements IExportPlugin
    Public Sub ExportData(IDs As List(Of Integer), FullExportTemplateRecord As FullExportTemplateRecord, ColumnsHeaders As List(Of Tuple(Of Integer, String))) Implements IExportPlugin.ExportData
        ' Unlike the pickups plugin, only the ID list filters this search, with no second
        ' condition narrowing the set.
        Dim Records As List(Of WaybillRecord) = WaybillService.SearchWaybillRecords(New SearchOptions() With {
            .FilterOptions = New List(Of FilterByOptions) From {
                New FilterByOptions("ID", FilterByOptions.FilterOperatorOptions.EqualsToList, IDs)}})


        ExportPluginHelper.Export(Records, FullExportTemplateRecord, ColumnsHeaders)

    End Sub


End Class
