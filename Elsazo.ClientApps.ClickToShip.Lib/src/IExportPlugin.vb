' Plugin contract that exports records by ID using an export template and numbered column headers.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Public Interface IExportPlugin
    Sub ExportData(IDs As List(Of Integer), FullExportTemplateRecord As FullExportTemplateRecord, ColumnsHeaders As List(Of Tuple(Of Integer, String)))
End Interface
