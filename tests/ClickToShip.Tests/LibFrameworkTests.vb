Imports Elsazo.ClientApps.Lib.Framework
Imports Elsazo.Core
Imports Mono.Data.Sqlite

Public Class LibFrameworkTests

    <TableInfo("Items", "ID", True)>
    Public Class ItemRecord
        Public Property ID As Long
        ''' <summary>
        ''' The property is named Name, but the table's column is ItemName (created below), so this
        ''' attribute links them. The search and the assertion both go through Name.
        ''' </summary>
        <ColumnInfo("ItemName")>
        Public Property Name As String
        Public Property Qty As Long
    End Class

    Private Class ItemsDB
        Inherits BaseDBNew(Of SqliteConnection)

        Public Sub New()
            MyBase.New("Data Source=:memory:")
            ExecuteNonQuery("CREATE TABLE Items (ID INTEGER PRIMARY KEY, ItemName TEXT, Qty INTEGER)")
            ' The rows are chosen so that each condition drops one: the "Box" search drops Tube,
            ' and Qty less than 5 drops the Box with 9.
            ExecuteNonQuery("INSERT INTO Items (ItemName, Qty) VALUES ('Box', 1), ('Box', 3), ('Box', 9), ('Tube', 1)")
        End Sub
    End Class

    <Fact>
    Public Sub SelectAll_AppliesEveryFilter_AndTheDescendingOrder()
        Using db As New ItemsDB
            Dim search As New Elsazo.ClientApps.Lib.Framework.SearchOptions("Name", "Box")
            search.FilterOptions.Add(New FilterByOptions("Qty", FilterByOptions.FilterOperatorOptions.LessThan, 5))
            search.OrderOptions.Add(New OrderByOptions("Qty", OrderByOptions.Order.Descending))

            Dim found = db.SelectAll(Of ItemRecord)(search)

            ' Box rows have Qty 1, 3 and 9. Keeping those below 5 leaves 1 and 3, and descending
            ' order gives 3 then 1.
            Assert.Equal({3L, 1L}, found.Select(Function(i) i.Qty))
            Assert.All(found, Sub(i) Assert.Equal("Box", i.Name))
        End Using
    End Sub

End Class
