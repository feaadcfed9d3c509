Public Class SysCompanyType
    ''' <summary>
    ''' Type id of client companies (customers), which are no entities of their own: they have no
    ''' local time and stay out of the company tree.
    ''' </summary>
    Public Const Client As Byte = 2

    Public Property Id As Byte
    Public Property Name As String
End Class
