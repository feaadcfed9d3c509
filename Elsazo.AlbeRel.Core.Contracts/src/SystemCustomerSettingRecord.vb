''' <summary>
''' Customer-level setting returned by ISettingService.GetCustomerSetting, keyed by SettingType,
''' Entity, CustomerID and SettingID. It holds the value as a string, plus created and modified
''' audit fields and TS.
''' </summary>
Public Class SystemCustomerSettingRecord
    Public Property SettingType As Byte
    Public Property Entity As String
    Public Property CustomerID As Int32
    Public Property SettingID As Int32
    Public Property Name As String
    Public Property Description As String
    Public Property ControlType As Byte
    Public Property Value As String
    Public Property ModifiedBy As String
    Public Property CreatedBy As String
    Public Property ModifiedDate As DateTime
    Public Property TS As DateTime

End Class
