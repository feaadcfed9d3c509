''' <summary>
''' Describes a cost center under a profit center, naming a legal company and a business company
''' separately. Each reference is paired with its integer key, and Active starts as True.
''' </summary>
Public Class SysCostCenter
    Public Property Id As Integer
    Public Property LegalCompanyId As Integer
    Public Property LegalCompany As SysCompany
    Public Property BusinessCompanyId As Integer
    Public Property BusinessCompany As SysCompany
    Public Property ProfitCenterId As Integer
    Public Property ProfitCenter As SysProfitCenter
    Public Property Code As String
    Public Property Name As String
    Public Property Description As String
    Public Property Active As Boolean = True
    Public Property Category As String
End Class
