' Bundles a user record, a group record and a list of group permission records. They are set once
' through the constructor and then exposed only through read-only properties.
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities

Namespace BusinessEntities
Public Class CurrentUser

#Region "Constructors"

    Public Sub New(User As UserRecord, Group As UserGroupRecord, Permissions As List(Of UserGroupPermissionRecord))
        _User = User
        _Group = Group
        _Permissions = Permissions
    End Sub

#End Region

#Region "Properties"

    Private _User As UserRecord
    Public ReadOnly Property User() As UserRecord
        Get
            Return _User
        End Get
    End Property


    Private _Group As UserGroupRecord
    Public ReadOnly Property Group() As UserGroupRecord
        Get
            Return _Group
        End Get
    End Property


    ''' <summary>
    ''' The property returns the same list instance the constructor received, so callers can still
    ''' add or remove permissions even though the reference itself cannot be replaced.
    ''' </summary>
    Private _Permissions As List(Of UserGroupPermissionRecord)
    Public ReadOnly Property Permissions() As List(Of UserGroupPermissionRecord)
        Get
            Return _Permissions
        End Get
    End Property

#End Region

End Class
End Namespace
