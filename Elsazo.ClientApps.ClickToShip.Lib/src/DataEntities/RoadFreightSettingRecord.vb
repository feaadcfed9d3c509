' Carries a single setting, AccountEntity, in a class marked for DataContract serialization, so
' only DataMember-marked members are serialized. The field starts as String.Empty, so a fresh
' instance returns a non-null string.
Imports System.Runtime.Serialization
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities
    <DataContract>
    <TableInfo("RoadFreightSettings", "ID", False)>
    Public Class RoadFreightSettingRecord

        Private _AccountEntity As String = String.Empty

        <DataMember>
        Public Property AccountEntity() As String
            Get
                Return _AccountEntity
            End Get
            Set(value As String)
                _AccountEntity = value
            End Set
        End Property
    End Class
End Namespace
