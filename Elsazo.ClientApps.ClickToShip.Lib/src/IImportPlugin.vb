Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
''' <summary>
''' This is used when the connection to database or file doesn't rely on predefined interfaces
''' </summary>
Public Interface IImportPlugin
    ReadOnly Property PluginType As Enums.ImportPluginTypeEnum
    Sub SetProperty(PropertyName As String, PropertyValue As Object)
    ''' <summary>
    ''' FailIfNotFound and DefaultValue let the caller choose between an error and a fallback value
    ''' when a property is unknown.
    ''' </summary>
    Function GetProperty(PropertyName As String, Optional FailIfNotFound As Boolean = False, Optional DefaultValue As Object = Nothing) As Object
    Function GetTablesList() As String()
    Function GetColumnsList(TableName As String) As Dictionary(Of String, String)
    ''' <summary>
    ''' Every argument is optional; an empty TableName is the default.
    ''' </summary>
    Function GetDataTable(Optional TableName As String = "", Optional Condition As TemplateConditionRecord = Nothing, Optional Value As Object = Nothing) As DataTable
    Function GetDataSources() As String()
    ''' <summary>
    ''' Callers can use this to check the connection before asking for tables or data.
    ''' </summary>
    Function TestConnection() As Boolean
End Interface
