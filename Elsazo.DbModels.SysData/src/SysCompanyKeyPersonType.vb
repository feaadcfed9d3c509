''' <summary>
''' A key-person type identified by a string Code, with a Name.
''' </summary>
Public Class SysCompanyKeyPersonType
    Public Property Code As String
    Public Property Name As String
End Class
