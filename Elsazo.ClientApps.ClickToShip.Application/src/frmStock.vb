' Lists waybill stock ranges in a grid. On Load the form builds the StockRange list and then binds
' it, so GetStockRanges must run before BindStockRanges. The first two rows hold the shared counts
' for "EXP" and "DOM". One row follows for each active range of each account that uses stock for
' either product group.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Application.PresentationEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.Lib.Framework

Public Class frmStock

    Private _StockRanges As List(Of StockRange) = Nothing

#Region " Events "

    Private Sub frmStock_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetStockRanges()
        BindStockRanges()
    End Sub

#End Region

#Region " Methods "

    Private Sub GetStockRanges()
        _StockRanges = New List(Of StockRange)

        'Get Waybills Available Loads
        Dim stockRangeCounts As Dictionary(Of String, Integer) = WaybillRangeService.GetWaybillsAvailableLoads
        ' The dictionary must hold both "EXP" and "DOM"; if either key is missing, the indexer
        ' throws and the form fails to load.
        Dim stockRangeCount As StockRange = New StockRange() With {.AccountNumber = String.Empty, .Count = stockRangeCounts("EXP"), .ProductGroup = "EXP", .Type = "Shared Stock Range"}
        _StockRanges.Add(stockRangeCount)
        stockRangeCount = New StockRange() With {.AccountNumber = String.Empty, .Count = stockRangeCounts("DOM"), .ProductGroup = "DOM", .Type = "Shared Stock Range"}
        _StockRanges.Add(stockRangeCount)


        ' Get Accounts
        Dim accounts As List(Of AccountRecord) = AccountService.GetAllAccountRecords(Nothing)
        ' An account is kept if either product group uses stock, and then all of its active ranges
        ' are listed, whatever their product group.
        Dim accountsWithRanges As List(Of AccountRecord) = accounts.FindAll(Function(o) (o.RangeTypeEXP = Enums.RangeTypeOptions.Stock OrElse o.RangeTypeDOM = Enums.RangeTypeOptions.Stock))
        For Each account As AccountRecord In accountsWithRanges
            Dim so As New SearchOptions()
            so.FilterOptions.Add(New FilterByOptions("AccountID", FilterByOptions.FilterOperatorOptions.EqualsTo, account.ID))
            so.FilterOptions.Add(New FilterByOptions("Active", FilterByOptions.FilterOperatorOptions.EqualsTo, True))

            Dim accountRangesAll As List(Of AccountRangeRecord) = AccountRangeService.GetAll(so, Nothing)

            ' A Nothing or empty result adds no rows for that account.
            If accountRangesAll IsNot Nothing AndAlso accountRangesAll.Count > 0 Then
                For Each accountRange As AccountRangeRecord In accountRangesAll
                    ' The count includes both the current and the last waybill, so current 1000
                    ' and to 1049 gives 50. CInt throws if the difference falls outside Integer
                    ' range.
                    Dim rangeCount As Integer = CInt(accountRange.ToWaybill - accountRange.CurrentWaybill + 1L)
                    Dim accountStockRange As StockRange = New StockRange() With {.AccountNumber = account.Number, .Count = rangeCount, .ProductGroup = accountRange.ProductGroup, .Type = "Account Stock Range"}
                    _StockRanges.Add(accountStockRange)
                Next
            End If
        Next
    End Sub
    Private Sub BindStockRanges()
        Me.gcStockRanges.DataSource = _StockRanges
        Me.gcStockRanges.RefreshDataSource()
    End Sub
#End Region

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
