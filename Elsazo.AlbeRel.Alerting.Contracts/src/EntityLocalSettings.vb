Imports System.Runtime.Serialization

''' <summary>
''' One entity's local settings, as ISettingService.SearchEntityLocalSettings lists them. No caller
''' reads a member yet, so none is declared.
''' </summary>
<DataContract()>
Public Class EntityLocalSettings
End Class
