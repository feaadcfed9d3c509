' Exception Runner throws when an operation type does not fit its data.
Namespace OperationFramework
    Public Class InvalidOperationImplementationOrDataType
        Inherits BaseException

        Public Sub New()
        End Sub
    End Class
End Namespace
