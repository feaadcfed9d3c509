''' <summary>
''' Plain data record pairing an integer ID with unit type and description text.
''' </summary>
Public Class ConsolsContainersTypes
	Public Property ID As Integer
	Public Property UnitType As String 
	Public Property Description As String 
End Class 
 
