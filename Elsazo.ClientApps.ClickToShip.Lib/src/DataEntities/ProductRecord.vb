' Holds one product's integer ID, group and product codes, name, description and a Dutiable flag.
' TableInfo gives "Products" and "ID", and every property is a DataMember with no logic.
Imports System.Runtime.Serialization
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities
<DataContract, TableInfo("Products", "ID", True)>
Public Class ProductRecord
  <DataMember()> Public Property ID As Integer

  <DataMember()> Public Property ProductGroup_Code As String
  <DataMember()> Public Property Product_Code As String
  <DataMember()> Public Property Product_Name As String
  <DataMember()> Public Property Product_Description As String
  <DataMember()> Public Property Dutiable As Boolean
End Class

End Namespace
