' Holds one row of local settings: an integer ID, a cutoff time stored as text, and two
' dimensional factors.
Imports Elsazo.ClientApps.[Lib].Framework

Namespace DataEntities
<TableInfo("Local_Settings", "ID", True)>
Public Class LocalSettingRecord
    Public Property ID As Integer
    Public Property CutoffTime As String
    Public Property ExpDimensionalFactor As Integer
    Public Property DOMDimensionalFactor As Integer
End Class
End Namespace
