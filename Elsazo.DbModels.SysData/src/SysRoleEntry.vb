''' <summary>
''' Base of the file and folder entries of a role; the EntryType column decides the kind of a row.
''' </summary>
Public MustInherit Class SysRoleEntry
    Property Id As Integer
    Property RoleId As Integer
    Property Role As SysRole
    Property Path As String
End Class
