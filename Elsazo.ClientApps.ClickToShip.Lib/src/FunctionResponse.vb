''' <summary>
''' Collects error codes for a caller. The constructor creates the list so both Add methods work at
''' once, HasErrors turns true after the first code is added, and ErrorCodes returns that same list
''' rather than a copy.
''' </summary>
Public Class FunctionResponse

    Private _ErrorCodes As List(Of ErrorCode) = Nothing
    Public ReadOnly Property HasErrors As Boolean
        Get
            Return _ErrorCodes IsNot Nothing AndAlso _ErrorCodes.Count > 0
        End Get
    End Property

    Public ReadOnly Property ErrorCodes As List(Of ErrorCode)
        Get
            Return _ErrorCodes
        End Get
    End Property

    Public Sub New()
        _ErrorCodes = New List(Of ErrorCode)
    End Sub

    Public Sub AddErrorCode(Code As ErrorCode)
        _ErrorCodes.Add(Code)
    End Sub
    Public Sub AddErrorCodes(Codes As List(Of ErrorCode))
        _ErrorCodes.AddRange(Codes)
    End Sub
End Class
