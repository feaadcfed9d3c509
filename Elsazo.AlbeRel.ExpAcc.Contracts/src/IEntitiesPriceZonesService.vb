' Declares the WCF contract for entity price zones: a template lookup by ID and entity, a paged
' search, a save and a delete that return strings, and Excel export as bytes.
Imports System.ServiceModel
Imports Elsazo.Core
<ServiceContract()>
Public Interface IEntitiesPriceZonesService

    <OperationContract()>
    Function GetEntityPriceZoneTemplate(ByVal Id As Integer, ByVal Entity As String) As EntityPriceZoneTemplate

    <OperationContract()>
    Function Search(ByVal SearchInput As SearchOptions,
                    Optional ByVal PageSize As Integer = 0,
                    Optional ByVal PageIndex As Integer = 0,
                    Optional ByRef RecordCount As Integer = 0) As List(Of EntityPriceZone)

    ''' <summary>
    ''' Template is ByRef, so WCF returns the saved template to the caller along with the String
    ''' result.
    ''' </summary>
    <OperationContract()>
    Function SaveEntityPriceZoneTemplate(ByRef EntityPriceZoneTemplate As EntityPriceZoneTemplate) As String

    <OperationContract()>
    Function DeleteEntityPriceZone(ByVal Id As Integer, ByVal TemplateID As Integer) As String

    <OperationContract()>
    Function ExportToExcel(ByVal SearchInput As SearchOptions, ByVal SelectedFields As List(Of String)) As Byte()

End Interface
