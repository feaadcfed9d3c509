' Keeps per-product stocks of waybill number ranges in the waybillsranges table, where a range's
' remaining numbers are ToWaybill minus CurrentWaybill. Counts and ratios are computed only over
' ranges that still have numbers left. FillWaybillRanges tops a product up from the proxy client,
' rejects a returned range that overlaps numbers WaybillService already lists, and saves it
' otherwise. Public methods open their own DBMain, while the Friend overloads reuse a caller's
' connection.
Imports Elsazo.ClientApps.ClicktoShip.DBs
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Proxy

Namespace Services
    Public Class WaybillRangeService

        Public Shared Function GetWaybillsAvailableLoads() As Dictionary(Of String, Integer)
            Return New Dictionary(Of String, Integer) From {
                {
                    "EXP", WaybillRangeService.GetByProductAvailableWaybillCount("EXP")
                }, {
                    "DOM", WaybillRangeService.GetByProductAvailableWaybillCount("DOM")
                }
            }
        End Function

        Public Shared Function GetByProductAvailableWaybillCount(Product As String) As Integer
            Dim count As Integer
            Using DB As New DBMain(False)
                ' Only ranges with numbers left are loaded, and single quotes in the product are
                ' doubled before being embedded in the SQL.
                Dim RecordSet As List(Of WaybillRangeRecord) = DB.DB.SelectAll(Of WaybillRangeRecord)("select * from waybillsranges where ToWaybill>CurrentWaybill and Product='" & Replace(Product, "'", "''") & "'")
                For Each WaybillsRangeRecord As WaybillRangeRecord In RecordSet
                    ' For example, From 1000, To 1100 and Current 1040 adds 60.
                    count += WaybillsRangeRecord.ToWaybill - WaybillsRangeRecord.CurrentWaybill
                Next
                Return count
            End Using
        End Function

        Public Shared Sub SaveWaybillRange(WaybillRangeRecord As WaybillRangeRecord)
            Using DB As New DBMain(False)
                SaveWaybillRange(WaybillRangeRecord, DB)
            End Using
        End Sub


        Friend Shared Sub SaveWaybillRange(WaybillRangeRecord As WaybillRangeRecord, DB As DBMain)
            ' An ID of 0 marks a record not yet stored, so it is inserted; any other ID updates
            ' the existing row.
            If (WaybillRangeRecord.ID <> 0) Then
                DB.DB.Update(WaybillRangeRecord)
            Else
                DB.DB.Add(WaybillRangeRecord)
            End If
        End Sub

        Public Shared Function CanRefreshWaybillRangesStock(ProductGroup As String) As Boolean
            Using DB As New DBMain(False)
                Dim CurrentAvailableWaybillsRecords = GetByProductAvailableWaybillRangeRecord(ProductGroup, DB)
                ' With no range left to draw from, a refresh is always allowed.
                If CurrentAvailableWaybillsRecords Is Nothing OrElse CurrentAvailableWaybillsRecords.Count = 0 Then Return True
                Dim TotalRangeCount As Long = CurrentAvailableWaybillsRecords.Sum(Function(o) o.ToWaybill - o.FromWaybill)
                ' This is the remaining share of the ranges' total size, e.g. To 1100, From 1000,
                ' Current 1095 gives 5 / 100 = 0.05, which is 5% and allows a refresh.
                Dim AvailableWaybillsCount As Double = CurrentAvailableWaybillsRecords.Sum(Function(o) o.ToWaybill - o.CurrentWaybill) / TotalRangeCount
                If (AvailableWaybillsCount * 100) <= 10 Then Return True

            End Using
            Return False
        End Function

        Public Shared Function FillWaybillRanges(ProductGroup As String) As FunctionResponse
            Dim Response = New FunctionResponse
            Using Proxy = New Proxy.Client
                Dim AvailableWaybillsCount = GetByProductAvailableWaybillCount(ProductGroup)
                If (AvailableWaybillsCount < SettingsService.GetSettings.MaxDomInStock) Then
                    ' The request covers only the shortfall, e.g. a MaxDomInStock of 500 with 120
                    ' available asks for 380.
                    Dim RangeToGet As Integer = SettingsService.GetSettings.MaxDomInStock - AvailableWaybillsCount
                    Dim WaybillRange As WaybillRangeRecord = New WaybillRangeRecord With {
                        .Product = ProductGroup
                    }
                    ' The FromWaybill and ToWaybill of WaybillRange are read after this call by
                    ' the overlap check below.
                    Dim result = Proxy.GetWaybillRange(SettingsService.GetClientInfo(False), RangeToGet, WaybillRange)
                    If (result.Result) Then
                        Dim InvalidWaybillNumbers As List(Of String) = WaybillService.GetWaybillsNumbers(ProductGroup)
                        If InvalidWaybillNumbers IsNot Nothing AndAlso
                            InvalidWaybillNumbers.Count > 0 AndAlso InvalidWaybillNumbers.Exists(Function(o) CDbl(o) >= WaybillRange.FromWaybill AndAlso CDbl(o) <= WaybillRange.ToWaybill) Then
                            Response.AddErrorCode(New ErrorCode(ProductGroup & "StockInvalidNumbers", Nothing))
                            Return Response
                        End If

                        WaybillRangeService.SaveWaybillRange(WaybillRange)
                    Else
                        ' A failed proxy call is raised as an exception carrying its description
                        ' rather than returned in the response.
                        Throw New Exception(result.Description)
                    End If
                End If
            End Using
            Return Response
        End Function

        Friend Shared Function GetByProductAvailableWaybillRangeRecord(Product As String, DB As DBMain) As List(Of WaybillRangeRecord)
            ' Results are ordered by the Ts column.
            Return DB.DB.SelectAll(Of WaybillRangeRecord)(" select * from WaybillsRanges Where Product ='" & Replace(Product, "'", "''") & "' And CurrentWaybill < ToWaybill Order By Ts")
        End Function
    End Class
End Namespace
