' Collects the ErrorCode entries an operation reports; the constructor starts an empty list, and
' HasErrors turns True once AddErrorCode or AddErrorCodes has added at least one code.
Namespace BusinessEntities
Public Class FunctionResponse
  Private _ErrorCodes As List(Of ErrorCode) = Nothing
  ReadOnly Property HasErrors As Boolean
    Get
      Return _ErrorCodes IsNot Nothing AndAlso _ErrorCodes.Count > 0
    End Get
  End Property

  ReadOnly Property ErrorCodes As List(Of ErrorCode)
    Get
      Return _ErrorCodes
    End Get
  End Property

  Public Sub New()
    _ErrorCodes = New List(Of ErrorCode)
  End Sub

  Public Sub AddErrorCode(ByVal Code As ErrorCode)
    _ErrorCodes.Add(Code)
  End Sub

  Public Sub AddErrorCodes(ByVal Codes As List(Of ErrorCode))
    _ErrorCodes.AddRange(Codes)
  End Sub

End Class
End Namespace
