''' <summary>
''' Response record carrying a Consol and a MAWB finalize flag that starts False.
''' </summary>
Public Class FinalizeconsolResponse
	Public Property CheckMAWBFinalizeStatus As Boolean = False
	Public Property Consol As Consol 
End Class 
