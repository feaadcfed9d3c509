' Describes one component upgrade task as DataContract members. Every property except
' ComponentSize is auto-implemented. ComponentSize uses an explicit backing field but behaves the
' same way, storing and returning its value unchanged.
Imports System.Runtime.Serialization
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities
    <DataContract>
    <TableInfo("UpgradeTasks", "ID", True)>
    Public Class UpgradeTaskRecord
        Private _ComponentSize As Long

        <DataMember> Public Property ID() As Integer
        <DataMember> Public Property ComponentGuid() As Guid
        ''' <summary>
        ''' Status is a Byte, so it holds only 0 to 255; a checked conversion of a larger value
        ''' throws OverflowException.
        ''' </summary>
        <DataMember> Public Property Status() As Byte
        <DataMember> Public Property CurrentVersion() As Integer
        <DataMember> Public Property AvailableVersion() As Integer
        <DataMember> Public Property ComponentType() As Integer
        <DataMember> Public Property ComponentName() As String
        <DataMember> Public Property ComponentSize() As Long
            Get
                Return Me._ComponentSize
            End Get
            Set(ByVal value As Long)
                Me._ComponentSize = value
            End Set
        End Property
        <DataMember> Public Property FileHash() As String
    End Class
End Namespace
