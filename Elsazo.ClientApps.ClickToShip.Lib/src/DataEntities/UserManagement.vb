' Holds a component's permission flags as a name-to-Boolean map, and gives each user group a list
' of such records.
Imports System.ServiceModel

Namespace DataEntities

    Public Class PermissionsManagementRecord
        Public Property ComponentId As Integer
        Public Property ComponentName As String
        Public Property ComponentType As Integer
        Public Property Permission As Dictionary(Of String, Boolean)
        ''' <summary>
        ''' Replaces any existing map with four entries, Read, Write, Update and Delete, all False,
        ''' so calling it again resets every flag.
        ''' </summary>
        Public Sub initializePermissions()
            Permission = New Dictionary(Of String, Boolean)
            Permission.Add("Read", False)
            Permission.Add("Write", False)
            Permission.Add("Update", False)
            Permission.Add("Delete", False)
        End Sub
    End Class

    Partial Public Class UserGroupRecord
        Public Property Permission_List As New List(Of PermissionsManagementRecord)
    End Class

End Namespace
