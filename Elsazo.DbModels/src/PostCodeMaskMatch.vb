''' <summary>
''' Pairs a PostCode string with a Mask string; nothing here compares or matches them.
''' </summary>
Public Class PostCodeMaskMatch
	Public Property PostCode As String
	Public Property Mask As String
End Class
