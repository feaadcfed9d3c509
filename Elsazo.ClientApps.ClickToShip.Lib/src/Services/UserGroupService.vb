' Reads and writes user groups and their permission rows, each call on its own connection. Writes
' that touch several rows open the database with True and call CompleteTransaction at the end, so
' a group and its permissions change together.
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClicktoShip.DBs
Imports Elsazo.ClientApps.Lib.Framework

Namespace Services
    Public Class UserGroupService

        Public Shared Function GetAll() As List(Of UserGroupRecord)
            Using DB As New DBMain(False)
                ' Groups are sorted by Group_Name in memory after loading.
                Return DB.DB.SelectAll(Of UserGroupRecord).OrderBy(Function(Record) Record.Group_Name).ToList
            End Using
        End Function

        ''' <summary>
        ''' Results come back through the two ByRef parameters; the permissions are the rows whose
        ''' Group_ID equals GroupID.
        ''' </summary>
        Public Shared Sub GetOne(GroupID As Integer, ByRef Group As UserGroupRecord, ByRef GroupPermissions As List(Of UserGroupPermissionRecord))
            Using DB As New DBMain(False)
                Group = DB.DB.SelectByKey(Of UserGroupRecord)(GroupID)

                Dim SOpts As New SearchOptions
                SOpts.FilterOptions.Add(New FilterByOptions("Group_ID", FilterByOptions.FilterOperatorOptions.EqualsTo, GroupID))
                GroupPermissions = DB.DB.SelectAll(Of UserGroupPermissionRecord)(SOpts)
            End Using
        End Sub

        Public Shared Sub Add(Group As UserGroupRecord, GroupPermissions As List(Of UserGroupPermissionRecord))
            Using DB As New DBMain(True)
                ' The group is added first because its ID is read right after and copied into each
                ' permission's Group_ID.
                DB.DB.Add(Group)
                For Each GP In GroupPermissions
                    GP.Group_ID = Group.ID
                    DB.DB.Add(GP)
                Next
                DB.DB.CompleteTransaction()
            End Using
        End Sub

        Public Shared Sub Update(Group As UserGroupRecord, GroupPermissions As List(Of UserGroupPermissionRecord))
            Using DB As New DBMain(True)
                DB.DB.Update(Group)
                For Each GP In GroupPermissions
                    ' Only existing permission rows are updated; nothing here adds or removes
                    ' permissions.
                    DB.DB.Update(GP)
                Next
                DB.DB.CompleteTransaction()
            End Using
        End Sub

        Public Shared Sub Delete(Group As UserGroupRecord)
            Using DB As New DBMain(True)
                Dim SOpts As New SearchOptions
                SOpts.FilterOptions.Add(New FilterByOptions("Group_ID", FilterByOptions.FilterOperatorOptions.EqualsTo, Group.ID))
                ' Permissions are removed before the group row they refer to.
                DB.DB.DeleteAll(Of UserGroupPermissionRecord)(SOpts)
                DB.DB.Delete(Of UserGroupRecord)(Group.ID)
                DB.DB.CompleteTransaction()
            End Using
        End Sub

        Public Shared Function UserGroupExists(Group As UserGroupRecord) As Boolean
            Using DB As New DBMain(False)
                Dim SOpts As New SearchOptions
                SOpts.FilterOptions.Add(New FilterByOptions("Group_Name", FilterByOptions.FilterOperatorOptions.EqualsTo, Group.Group_Name))
                ' Excluding the group's own ID lets an edit keep its name. Renaming group 4 to a
                ' name that group 7 already has returns True, while saving group 4 under its own
                ' name returns False.
                SOpts.FilterOptions.Add(New FilterByOptions("ID", FilterByOptions.FilterOperatorOptions.NotEqualsTo, Group.ID))
                Dim _Group = DB.DB.SelectAll(Of UserGroupRecord)(SOpts).ToList.FirstOrDefault
                Return If(_Group Is Nothing, False, True)
            End Using
        End Function

        Public Shared Function HasUsers(Group As UserGroupRecord) As Boolean
            Using DB As New DBMain(False)
                Dim SOpts As New SearchOptions
                SOpts.FilterOptions.Add(New FilterByOptions("Group_ID", FilterByOptions.FilterOperatorOptions.EqualsTo, Group.ID))
                Dim GroupMembers = DB.DB.SelectAll(Of UserRecord)(SOpts)
                ' True when at least one user row has this group's Group_ID.
                Return If(GroupMembers.Count > 0, True, False)
            End Using
        End Function

    End Class
End Namespace
