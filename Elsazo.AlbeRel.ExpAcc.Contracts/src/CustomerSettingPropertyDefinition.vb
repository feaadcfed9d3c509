''' <summary>
''' The definition of a customer setting property, as GetCustomerSettingsPropertiesDefinitions returns it. No caller reads a member of it yet.
''' </summary>
Public Class CustomerSettingPropertyDefinition
End Class
