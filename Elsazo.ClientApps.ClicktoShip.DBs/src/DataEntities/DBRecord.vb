Imports Elsazo.ClientApps.Lib.Framework
Imports VistaDB

Namespace DataEntities
''' <summary>
''' A row of the DBs table: one per database file, with the schema or data version it is at. Row 1
''' (Main) carries the version that DBSettingsService.RunTempQueries upgrades from.
''' </summary>
<TableInfo("DBs", "ID", True)>
Public Class DBRecord
  Public Property ID As Integer
  Public Property ComponentType As Integer
  Public Property Name As String
  Public Property FileName As String
  Public Property Description As String
  Public Property OpenMode As VistaDBDatabaseOpenMode
  Public Property Version As Integer
End Class
End Namespace
