' Maps one imported DataRow onto an item; ByRef lets the mapper replace it.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Public Interface IImportFieldMapper
    Sub Map(ImportFieldMapperInput As ImportFieldMapperInput, DataRow As DataRow, ByRef Item As Object)
End Interface
