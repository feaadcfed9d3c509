' Marks a stored procedure parameter as input (1) or output (2).
Namespace DbRepo
Public Enum StoredProcedureParameterDirectionEnum
	[In] = 1
	Out = 2
End Enum
End Namespace
