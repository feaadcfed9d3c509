' Holds one state row with code, name and country code, keyed by integer ID.
Imports Elsazo.ClientApps.[Lib].Framework

Namespace DataEntities
<TableInfo("States", "ID", True)>
Public Class StateRecord
    Public Property Code As String
    Public Property Name As String
    Public Property CountryCode As String
    Public Property ID As Integer

End Class
End Namespace
