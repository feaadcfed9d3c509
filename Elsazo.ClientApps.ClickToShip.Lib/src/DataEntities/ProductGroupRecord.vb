' Holds a product group's string ID and name, which ColumnInfo ties to ProductGroup_Code and
' ProductGroup_Name; the class has no data contract.
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities
<TableInfo("ProductGroups", "ID", True)>
Public Class ProductGroupRecord
  <ColumnInfo("ProductGroup_Code")> Public Property ID As String

    <ColumnInfo("ProductGroup_Name")> Public Property ProductGroupName As String

End Class

End Namespace
