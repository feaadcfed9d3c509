Imports System.Runtime.Serialization
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities
''' <summary>
''' Because of DataContract, only members marked DataMember are serialized, so ComponentSize goes
''' out through its property and the private backing field is never written on its own.
''' </summary>
<DataContract>
<TableInfo("UpgradeTasks", "ID", True)>
Public Class UpgradeTaskRecord
  ''' <summary>
  ''' Backing store for ComponentSize; the property reads and writes it directly, with no checks or
  ''' conversion.
  ''' </summary>
  Private _ComponentSize As Long

  <DataMember>
  Public Property ID As Integer
  <DataMember>
  Public Property ComponentGuid As Guid
  <DataMember>
  Public Property Status As Integer
  <DataMember>
  Public Property CurrentVersion As Integer
  <DataMember>
  Public Property AvailableVersion As Integer
  <DataMember>
  Public Property ComponentType As Integer
  <DataMember>
  Public Property ComponentName As String
  ''' <summary>
  ''' The value is stored in a Long field, so the full 64-bit range is kept.
  ''' </summary>
  <DataMember>
  Public Property ComponentSize As Long
    Get
      Return _ComponentSize
    End Get
    Set(value As Long)
      _ComponentSize = value
    End Set
  End Property
  <DataMember>
  Public Property FileHash As String
End Class
End Namespace
