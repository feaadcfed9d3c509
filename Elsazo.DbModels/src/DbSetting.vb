''' <summary>
''' Auto-implemented properties, public by default, describing one setting with audit fields. Value
''' is always a String whatever SettingType or ControlType holds, and nothing here parses or
''' validates it.
''' </summary>
Public Class DbSetting
	Property SettingType As Byte
	Property SettingKey As String
	Property SettingID As Integer
	Property Name As String
	Property Description As String
	Property ControlType As Byte
	Property Value As String
	Property TS As DateTime
	Property ModifiedBy As String
	Property CreatedBy As String
	Property ModifiedDate As DateTime
End Class
