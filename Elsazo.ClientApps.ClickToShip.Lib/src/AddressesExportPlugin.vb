' Exports the address book entries whose IDs were selected. It filters address book records to
' those IDs and hands the matching rows to the shared export helper, together with the chosen
' template and column headers.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.Lib.Framework
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Entities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Lib.Enums

Public Class AddressesExportPlugin
    Implements IExportPlugin

    Public Sub ExportData(ByVal IDs As System.Collections.Generic.List(Of Integer), ByVal FullExportTemplateRecord As Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities.FullExportTemplateRecord, ByVal ColumnsHeaders As System.Collections.Generic.List(Of System.Tuple(Of Integer, String))) Implements IExportPlugin.ExportData
        Dim sOptions As New SearchOptions
        ' One EqualsToList filter on the ID column restricts the search to exactly the passed IDs.
        sOptions.FilterOptions.Add(New FilterByOptions("ID", FilterByOptions.FilterOperatorOptions.EqualsToList, IDs))

        ExportPluginHelper.Export(Of AddressBookFlatRecord)(AddressBookService.SearchAddressBookFlatRecords(sOptions), FullExportTemplateRecord, ColumnsHeaders)

    End Sub
End Class
