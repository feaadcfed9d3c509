''' <summary>
''' Joins a person to a branch as a contact, with an integer DisplayOrder.
''' </summary>
Public Class SysCompanyBranchContact
    Public Property BranchId As Int32
    Public Property PersonId As Int32
    Public Property DisplayOrder As Int32
    Public Property Branch As SysCompanyBranch
    Public Property Person As SysPerson
End Class
