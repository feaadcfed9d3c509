''' <summary>
''' Detail row tied to a session by SessionId, holding a ChargeId, an Awb value, error and exception
''' text, and a timestamp.
''' </summary>
Public Class HAWBChargesSessionDetails
    Public Property Id As Integer
    Public Property SessionId As Integer
    Public Property ChargeId As Integer
    Public Property Awb As String
    ''' <summary>
    ''' Brackets are needed because Error is a Visual Basic keyword.
    ''' </summary>
    Public Property [Error] As String
    Public Property Exception As String
    Public Property TS As Date
End Class
