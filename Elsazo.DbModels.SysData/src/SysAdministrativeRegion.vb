''' <summary>
''' Region record with a manager person linked by id, plus sets of countries and companies that
''' start out empty.
''' </summary>
Public Class SysAdministrativeRegion
    Property Id As Integer
    Property Name As String
    Property ManagerId As Integer
    Property Manager As SysPerson
    Property Countries As ICollection(Of SysCountry) = New HashSet(Of SysCountry)
    Property Companies As ICollection(Of SysCompany) = New HashSet(Of SysCompany)
End Class
