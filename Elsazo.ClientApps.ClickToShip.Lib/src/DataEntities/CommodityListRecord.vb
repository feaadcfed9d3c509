' Holds one row of the CommodityList table, keyed by Commodity_ID rather than by an ID property.
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities
<TableInfo("CommodityList", "Commodity_ID", True)>
Public Class CommodityListRecord
    Public Property Commodity_ID As Integer
    Public Property Commodity_Name As String
End Class
End Namespace
