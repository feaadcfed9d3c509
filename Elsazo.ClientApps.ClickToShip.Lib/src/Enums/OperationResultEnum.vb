Namespace Enums
    ''' <summary>
    ''' The outcome of importing one row (ImportResultRecord.Result): saved, saved with validation
    ''' issues, or not saved.
    ''' </summary>
    Public Enum OperationResultEnum
        Success = 1
        Warning = 2
        Failure = 3
    End Enum
End Namespace
