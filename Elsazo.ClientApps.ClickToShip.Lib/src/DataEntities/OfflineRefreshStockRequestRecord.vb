' Maps an OfflineRefreshStockRequests row keyed on ID that stores a token and text with a TS
' timestamp.
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities

    <TableInfoAttribute("OfflineRefreshStockRequests", "ID", True)>
    Public Class OfflineRefreshStockRequestRecord
        <ColumnInfoAttribute("ID")>
        Public Property ID As Integer
        <ColumnInfoAttribute("Token")>
        Public Property Token As String
        <ColumnInfoAttribute("Text")>
        Public Property Text As String
        <ColumnInfoAttribute("TS")>
        Public Property TS As DateTime
    End Class
End Namespace
