' Keeps the local AccountRanges table in step with the stock waybill ranges the remote service
' holds for each account, and offers single-record helpers for reading, saving and deleting
' ranges. CanRefreshAccountsStockRanges and RefreshAccountsStockRanges pick accounts with the same
' rule: Stock as the domestic or the export range type. The refresh sends those accounts through
' the client proxy and then merges each account's returned Ranges into the database. The helpers
' take a DBMain that may be Nothing; in that case they open their own and dispose it afterwards,
' otherwise the caller keeps ownership of the connection.
Imports Elsazo.ClientApps.ClicktoShip.DBs
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.Lib.Framework
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Proxy
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Public Class AccountRangeService
    ''' <summary>
    ''' Uses the same filter as RefreshAccountsStockRanges, so False means a refresh would contact
    ''' nothing and change nothing.
    ''' </summary>
    Public Shared Function CanRefreshAccountsStockRanges() As Boolean
        Dim allAccouunts As List(Of AccountRecord) = Nothing
        ' SelectAll returns a list, so the connection is closed before Any runs over it in memory.
        Using db As New DBMain(False)
            allAccouunts = db.DB.SelectAll(Of AccountRecord)()
        End Using
        Return allAccouunts.Any(Function(a As AccountRecord) a.RangeTypeDOM = Enums.RangeTypeOptions.Stock OrElse a.RangeTypeEXP = Enums.RangeTypeOptions.Stock)
    End Function
    Public Shared Sub RefreshAccountsStockRanges()
        ' These same objects are sent to the service, and afterwards the merge loop reads each
        ' one's Ranges.
        Dim accountsList As New List(Of RegisteredAccountRecord)
        Dim allAccouunts As List(Of AccountRecord) = Nothing
        Using db As New DBMain(False)
            allAccouunts = db.DB.SelectAll(Of AccountRecord)()
        End Using
        For Each account As AccountRecord In allAccouunts
            If account.RangeTypeDOM = Enums.RangeTypeOptions.Stock OrElse account.RangeTypeEXP = Enums.RangeTypeOptions.Stock Then
                ' Only the fields sent to the service are copied; the local ID is not, so the
                ' merge looks the account up again by Number.
                accountsList.Add(New RegisteredAccountRecord() With {.Number = account.Number, .Entity = account.Entity, .CountryCode = account.CountryCode, .RangeTypeDOM = account.RangeTypeDOM, .RangeTypeEXP = account.RangeTypeEXP})
            End If
        Next
        ' With no Stock accounts there is no service call and no database change.
        If accountsList.Count > 0 Then
            Dim CallResponse As CallResponse = Nothing
            Using client As New Client
                CallResponse = client.GetAccountsStockRanges(accountsList)
            End Using
            ' A failed call throws with the service's description before any local row is touched,
            ' so stored ranges stay as they were.
            If Not CallResponse.Result Then
                Throw New Exception(CallResponse.Description)
            End If
            ' One connection serves every range read and write of the merge; the account lookup
            ' just below is made without it.
            Using db As New DBMain(False)
                For Each account As RegisteredAccountRecord In accountsList
                    Dim dbAccount As AccountRecord = AccountService.GetByNumberAccountRecord(account.Number)
                    ' Accounts deleted locally meanwhile, or for which the service returned no
                    ' ranges, keep all their ranges and active flags unchanged.
                    If dbAccount IsNot Nothing AndAlso account.Ranges IsNot Nothing AndAlso account.Ranges.Count > 0 Then
                        ' Every range of the account is deactivated first, so a range the service
                        ' no longer lists stays inactive; only ranges returned below get Active
                        ' set again.
                        db.DB.ExecuteCommand("UPDATE AccountRanges SET Active = 0 WHERE AccountID = " & dbAccount.ID.ToString())
                        For Each responseRange As RegisteredAccountRangeRecord In account.Ranges
                            ' The lookup uses the service's range ID, and the record's ID is then
                            ' set to that value, so local keys follow the remote IDs.
                            Dim range As AccountRangeRecord = GetOne(responseRange.ID, db)
                            Dim rangeIsNew As Boolean = False
                            If range Is Nothing Then
                                range = New AccountRangeRecord()
                                rangeIsNew = True
                            End If
                            range.AccountID = dbAccount.ID
                            ' This tests the values the range holds after the merge below. For
                            ' example, a merged Current 120 and To 100 give an inactive range even
                            ' if the service marks it active.
                            range.Active = (If(range.CurrentWaybill > responseRange.CurrentWaybill, range.CurrentWaybill, responseRange.CurrentWaybill) <= responseRange.ToWaybill) AndAlso responseRange.Active
                            ' CurrentWaybill never moves backwards: local 120 against service 100
                            ' stays 120, while local 80 against service 100 becomes 100.
                            range.CurrentWaybill = If(range.CurrentWaybill > responseRange.CurrentWaybill, range.CurrentWaybill, responseRange.CurrentWaybill)
                            range.FromWaybill = responseRange.FromWaybill
                            range.ID = responseRange.ID
                            range.LastUsed = responseRange.LastUsed
                            range.ProductGroup = responseRange.ProductGroup
                            ' A RangeType equal to Nothing (zero) from the service falls back to
                            ' the account's domestic range type.
                            range.RangeType = If(responseRange.RangeType <> Nothing, responseRange.RangeType, account.RangeTypeDOM)
                            range.ToWaybill = responseRange.ToWaybill

                            ' New records get their TS stamp and are inserted with the remote ID
                            ' already set; existing records are updated and keep their TS.
                            If rangeIsNew Then
                                range.TS = Date.Now
                                db.DB.Add(range)
                            Else
                                db.DB.Update(range)
                            End If
                        Next
                    End If
                Next
            End Using
        End If
    End Sub
    ''' <summary>
    ''' Marks every range of every account inactive in one statement.
    ''' </summary>
    Friend Shared Sub DisableAllAccountsRanges(DB As DBMain)
        Dim DisposeDB As Boolean = False
        If DB Is Nothing Then
            DB = New DBMain
            DisposeDB = True
        End If
        DB.DB.ExecuteNonQuery("UPDATE AccountRanges SET Active = 0")
        If DisposeDB Then
            DB.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Returns the stored ranges that match SearchOptions.
    ''' </summary>
    Public Shared Function [GetAll](SearchOptions As SearchOptions, DB As DBMain) As List(Of AccountRangeRecord)
        Dim DisposeDB As Boolean = False
        If DB Is Nothing Then
            DB = New DBMain
            DisposeDB = True
        End If
        Dim res As List(Of AccountRangeRecord) = DB.DB.SelectAll(Of AccountRangeRecord)(SearchOptions)
        If DisposeDB Then
            DB.Dispose()
        End If
        Return res
    End Function
    ''' <summary>
    ''' An ID of 0 means insert and any other ID means update, so a record carrying a remote ID that
    ''' is not stored yet would go to Update; the refresh checks existence with GetOne by ID
    ''' instead.
    ''' </summary>
    Friend Shared Sub Save(AccountRangeRecord As AccountRangeRecord, DB As DBMain)
        Dim DisposeDB As Boolean = False
        If DB Is Nothing Then
            DB = New DBMain
            DisposeDB = True
        End If
        If AccountRangeRecord.ID = 0 Then
            DB.DB.Add(AccountRangeRecord)
        Else
            DB.DB.Update(AccountRangeRecord)
        End If
        If DisposeDB Then
            DB.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Returns the newest matching range that still has waybills left, or Nothing. Example: matches
    ''' with ID 9 (Current 51, To 50) and ID 7 (Current 10, To 50) return ID 7.
    ''' </summary>
    Friend Shared Function GetOne(AccountID As Integer, ProductGroup As String, RangeType As Integer, Active As Boolean, Optional DB As DBMain = Nothing) As AccountRangeRecord
        Dim AccountRangeRecord As AccountRangeRecord = Nothing
        Dim DisposeDB As Boolean = False
        If DB Is Nothing Then
            DB = New DBMain
            DisposeDB = True
        End If
        Dim SearchOptions As New SearchOptions
        SearchOptions.FilterOptions.Add(New FilterByOptions("AccountID", FilterByOptions.FilterOperatorOptions.EqualsTo, AccountID))
        SearchOptions.FilterOptions.Add(New FilterByOptions("ProductGroup", FilterByOptions.FilterOperatorOptions.EqualsTo, ProductGroup))
        SearchOptions.FilterOptions.Add(New FilterByOptions("RangeType", FilterByOptions.FilterOperatorOptions.EqualsTo, RangeType))
        SearchOptions.FilterOptions.Add(New FilterByOptions("Active", FilterByOptions.FilterOperatorOptions.EqualsTo, Active))
        ' Descending ID order makes FirstOrDefault choose the newest usable range.
        SearchOptions.OrderOptions.Add(New OrderByOptions("ID", OrderByOptions.Order.Descending))
        Dim AccountRangesCol As List(Of AccountRangeRecord) = DB.DB.SelectAll(Of AccountRangeRecord)(SearchOptions)
        If AccountRangesCol IsNot Nothing AndAlso AccountRangesCol.Count > 0 Then
            AccountRangeRecord = AccountRangesCol.FirstOrDefault(
                Function(a As AccountRangeRecord)
                    Return (a.CurrentWaybill <= a.ToWaybill)
                End Function
                )
        End If
        If DisposeDB Then
            DB.Dispose()
        End If
        Return AccountRangeRecord
    End Function
    ''' <summary>
    ''' Reads one range by primary key and returns Nothing when it is absent; the refresh passes its
    ''' open connection.
    ''' </summary>
    Friend Shared Function GetOne(ID As Integer, DB As DBMain) As AccountRangeRecord
        Dim AccountRangeRecord As AccountRangeRecord = Nothing
        Dim DisposeDB As Boolean = False
        If DB Is Nothing Then
            DB = New DBMain
            DisposeDB = True
        End If
        AccountRangeRecord = DB.DB.SelectByKey(Of AccountRangeRecord)(ID)
        If DisposeDB Then
            DB.Dispose()
        End If
        Return AccountRangeRecord
    End Function
    ''' <summary>
    ''' Deletes one range by primary key.
    ''' </summary>
    Friend Shared Sub Delete(ID As Integer, DB As DBMain)
        Dim DisposeDB As Boolean = False
        If DB Is Nothing Then
            DB = New DBMain
            DisposeDB = True
        End If
        DB.DB.Delete(Of AccountRangeRecord)(ID)
        If DisposeDB Then
            DB.Dispose()
        End If
    End Sub
End Class
