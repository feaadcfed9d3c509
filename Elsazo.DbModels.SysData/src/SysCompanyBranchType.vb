''' <summary>
''' A company branch type with an integer Id and a Name.
''' </summary>
Public Class SysCompanyBranchType
    Public Property Id As Integer
    Public Property Name As String
End Class
