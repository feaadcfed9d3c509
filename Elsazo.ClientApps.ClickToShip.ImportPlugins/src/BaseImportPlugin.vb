''' <summary>
''' The base of every import plugin: keeps the plugin type and the properties the import wizard
''' sets (FilePath, HasHeaders, Delimiter, Qualifier, DSN, ServerName) by name, and leaves reading
''' the source to each plugin.
''' </summary>
Public MustInherit Class BaseImportPlugin
    Implements Global.Elsazo.ClientApps.ClickToShip.Lib.IImportPlugin

    Private _PluginType As Global.Elsazo.ClientApps.ClickToShip.Lib.Enums.ImportPluginTypeEnum
    ''' <summary>
    ''' Keys match by exact, case-sensitive name, so "filepath" does not find a value stored as
    ''' "FilePath"; a Nothing name throws.
    ''' </summary>
    Private _Properties As New Dictionary(Of String, Object)

    ''' <summary>
    ''' Protected, so only subclasses construct a plugin, each passing its fixed kind, such as SQL
    ''' or File.
    ''' </summary>
    Protected Sub New(PluginType As Global.Elsazo.ClientApps.ClickToShip.Lib.Enums.ImportPluginTypeEnum)
        _PluginType = PluginType
    End Sub

    Public ReadOnly Property PluginType As Global.Elsazo.ClientApps.ClickToShip.Lib.Enums.ImportPluginTypeEnum Implements Global.Elsazo.ClientApps.ClickToShip.Lib.IImportPlugin.PluginType
        Get
            Return _PluginType
        End Get
    End Property

    ''' <summary>
    ''' Setting a property again replaces its value.
    ''' </summary>
    Public Sub SetProperty(PropertyName As String, PropertyValue As Object) Implements Global.Elsazo.ClientApps.ClickToShip.Lib.IImportPlugin.SetProperty
        _Properties(PropertyName) = PropertyValue
    End Sub

    ''' <summary>
    ''' A key stored with Nothing still counts as set and returns Nothing rather than DefaultValue.
    ''' For example, an unset "FilePath" read with the defaults returns Nothing, while
    ''' FailIfNotFound True throws instead.
    ''' </summary>
    Public Function GetProperty(PropertyName As String, Optional FailIfNotFound As Boolean = False, Optional DefaultValue As Object = Nothing) As Object Implements Global.Elsazo.ClientApps.ClickToShip.Lib.IImportPlugin.GetProperty
        If _Properties.ContainsKey(PropertyName) Then
            Return _Properties(PropertyName)
        End If
        If FailIfNotFound Then
            Throw New KeyNotFoundException(String.Format("The import plugin property {0} is not set.", PropertyName))
        End If
        Return DefaultValue
    End Function

    Public MustOverride Function GetTablesList() As String() Implements Global.Elsazo.ClientApps.ClickToShip.Lib.IImportPlugin.GetTablesList

    ''' <summary>
    ''' Subclasses return column names as keys, with a type name as the value, which may be empty.
    ''' </summary>
    Public MustOverride Function GetColumnsList(TableName As String) As Dictionary(Of String, String) Implements Global.Elsazo.ClientApps.ClickToShip.Lib.IImportPlugin.GetColumnsList

    ''' <summary>
    ''' Each subclass decides whether TableName, Condition and Value change the rows it returns.
    ''' </summary>
    Public MustOverride Function GetDataTable(Optional TableName As String = "", Optional Condition As Global.Elsazo.ClientApps.ClickToShip.Lib.DataEntities.TemplateConditionRecord = Nothing, Optional Value As Object = Nothing) As DataTable Implements Global.Elsazo.ClientApps.ClickToShip.Lib.IImportPlugin.GetDataTable

    Public MustOverride Function GetDataSources() As String() Implements Global.Elsazo.ClientApps.ClickToShip.Lib.IImportPlugin.GetDataSources

    ''' <summary>
    ''' Subclasses return False when the source cannot be opened, rather than letting the exception
    ''' escape.
    ''' </summary>
    Public MustOverride Function TestConnection() As Boolean Implements Global.Elsazo.ClientApps.ClickToShip.Lib.IImportPlugin.TestConnection

End Class
