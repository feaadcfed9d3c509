Imports System.Reflection

Friend Class ImportPluginsHelper

#Region "Fields"

    Const _ImportValidatorsAssembly As String = "ClickToShipImportPlugins"
	''' <summary>
	''' Holds every type from the plugin assembly once it has been loaded; it stays Nothing until
	''' ImportPluginsTypes is first read.
	''' </summary>
	Private Shared _ImportPluginsTypes As Type() = Nothing

#End Region


#Region "Properties"

    Private Shared ReadOnly Property ImportPluginsTypes As Type()
        Get
            ' The assembly is loaded and scanned only on first use, and later calls reuse the
            ' cached array.
            If _ImportPluginsTypes Is Nothing Then
                Dim ImportPluginsAssembly As Assembly = Assembly.Load(_ImportValidatorsAssembly)
                _ImportPluginsTypes = ImportPluginsAssembly.GetTypes()

            End If

            Return _ImportPluginsTypes

        End Get
    End Property

#End Region

#Region "Methods"

    Public Shared Function GetTypeFromString(TypeName) As Type
        ' Matches on the simple Name, not the full name, so the first match wins if two namespaces
        ' share a name; First throws InvalidOperationException when nothing matches.
        Return ImportPluginsTypes.First(Function(ObjectType As Type) ObjectType.Name = TypeName)

    End Function

#End Region

End Class
