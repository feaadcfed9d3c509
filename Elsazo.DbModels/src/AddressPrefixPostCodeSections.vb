''' <summary>
''' Holds one prefix twice, as a Double and as a String, with no code keeping the two values in
''' step.
''' </summary>
Public Class AddressPrefixPostCodeSections
	Public PrefixNumber As Double
	Public PrefixString As String
End Class
