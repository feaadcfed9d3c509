Imports Elsazo.Core.DatabaseManager

Namespace OperationFramework
	''' <summary>
	''' Interface for Operation Lib
	''' </summary>
	Public Interface IOperationLib

		''' <summary>
		''' if set True an instance of a logger is passed in for use inside an operation
		''' </summary>
		Property Logger() As ILogger

		''' <summary>
		''' this field is used by the management console to show the status while running the operation
		''' NOTE: if you populate this in EndExecute the managment console will not be able to show 
		''' that it is currently running
		''' </summary>
		Property ExecutionStatus() As String

		''' <summary>
		''' while the operation is executing this contains information about the current call stack context
		''' </summary>
		Property CallContext() As CallContext

	End Interface

End Namespace
