Namespace OperationFramework
	''' <summary>
	''' How should exceptions be handled
	''' </summary>
	Public Enum ExceptionsOption
		''' <summary>
		''' Throw the exception and log it. 
		''' </summary>
		ThrowAndLog
		''' <summary>
		''' Just log it
		''' </summary>
		LogOnly
		''' <summary>
		''' Throw it only
		''' </summary>
		ThrowOnly
	End Enum

End Namespace
