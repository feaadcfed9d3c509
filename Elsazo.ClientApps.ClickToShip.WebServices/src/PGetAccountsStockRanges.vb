' Attaches a currently unused stock range to each given account: one found with ProductGroup "EXP"
' and one with "DOM". Process opens one ICustomerService client and runs two searches per account.
' The two searches use the same filters except for ProductGroup. Each result list goes to
' GetNewAccountStockRange, which picks the first range whose Remaining count equals its full size.
' A chosen range is appended to that account's Ranges list in place, so callers see the outcome
' through the same record objects they passed in. CallResponse reports success, or the message of
' the exception that stopped the loop.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Imports Elsazo.Core
Imports Elsazo.Core.BaseProcess
Imports Elsazo.AlbeRel.ExpAcc
Imports Elsazo.AlbeRel.ExpAcc.Contracts
Imports CallContext = Elsazo.Core.CallContext
Imports CallResponse = Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse

Friend Class PGetAccountsStockRanges
    Inherits Elsazo.Core.BaseProcess

#Region "Properties"

#Region "Public Properties"

    ''' <summary>
    ''' The list passed to the constructor; Process changes the records inside it rather than
    ''' replacing the list.
    ''' </summary>
    Friend ReadOnly Property Accounts As List(Of RegisteredAccountRecord)

    ''' <summary>
    ''' Nothing until Process runs. Process creates it with Result True and an empty Description,
    ''' and only the catch block turns it to False.
    ''' </summary>
    Friend ReadOnly Property CallResponse As CallResponse

#End Region

#End Region

#Region "Constructors"

#Region "Constructors"

    Friend Sub New(Accounts As List(Of RegisteredAccountRecord))
        Me.Accounts = Accounts
    End Sub

    ''' <summary>
    ''' Private, so the process cannot be built without an account list. Without one, Accounts would
    ''' be Nothing and the loop in Process would throw.
    ''' </summary>
    Private Sub New()
    End Sub

#End Region

#End Region

#Region "Protected Methods"

    Protected Overrides Sub Process()
        _CallResponse = New CallResponse() With {.Description = String.Empty, .Result = True}
        Try
            ' One client serves every search in the loop. It is disposed once all accounts are
            ' handled, or when an exception leaves the block.
            Using client As New Elsazo.Core.CoreClient(Of ICustomerService)(GetType(ICustomerService).FullName, Nothing, Nothing)
                ' An empty list skips the loop and leaves Result True with no ranges added.
                For i = 0 To Accounts.Count - 1
                    Dim Account As RegisteredAccountRecord = Accounts(i)
                    Dim SearchOptions As New Elsazo.Core.SearchOptions

                    ' Filters apply to one account number and entity together; RangeType is fixed
                    ' at 1 and only active ranges qualify.
                    SearchOptions.FilterOptions.Add(New Elsazo.Core.FilterByOptions("CustomerNo",
                                                                                  FilterByOptions.FilterOperatorOptions.EqualsTo,
                                                                                  Account.Number))
                    SearchOptions.FilterOptions.Add(New Elsazo.Core.FilterByOptions("Entity",
                                                                                  FilterByOptions.FilterOperatorOptions.EqualsTo,
                                                                                  Account.Entity))
                    SearchOptions.FilterOptions.Add(New Elsazo.Core.FilterByOptions("RangeType",
                                                                                  FilterByOptions.FilterOperatorOptions.EqualsTo,
                                                                                  1))
                    SearchOptions.FilterOptions.Add(New Elsazo.Core.FilterByOptions("ProductGroup",
                                                                                  FilterByOptions.FilterOperatorOptions.EqualsTo,
                                                                                  "EXP"))


                    SearchOptions.FilterOptions.Add(New Elsazo.Core.FilterByOptions("Active",
                                                                                  FilterByOptions.FilterOperatorOptions.EqualsTo,
                                                                                  True))
                    ' Newest TS first, so when several ranges qualify, the one with the latest TS
                    ' is taken.
                    SearchOptions.OrderOptions.Add(New Elsazo.Core.OrderByOptions("TS",
                                                                                OrderByOptions.Order.Descending))
                    Dim AccExpRanges As List(Of CustomerHAWBRangeExtraDetail) = client.Instance.Search(SearchOptions, 0, 0, 0)
                    Dim ar As RegisteredAccountRangeRecord = GetNewAccountStockRange(AccExpRanges)
                    ' Nothing means no range in the list had all its numbers remaining, and the
                    ' account then gets no entry for this group. Ranges is appended to, not
                    ' replaced, so running Process twice on the same records adds the same range
                    ' twice.
                    If ar IsNot Nothing Then
                        Account.Ranges.Add(ar)
                    End If
                    ' A fresh SearchOptions is needed here. Adding to the old one would keep the
                    ' "EXP" ProductGroup filter beside the "DOM" one.
                    SearchOptions = New Elsazo.Core.SearchOptions

                    SearchOptions.FilterOptions.Add(New Elsazo.Core.FilterByOptions("CustomerNo",
                                                                                  FilterByOptions.FilterOperatorOptions.EqualsTo,
                                                                                  Account.Number))
                    SearchOptions.FilterOptions.Add(New Elsazo.Core.FilterByOptions("Entity",
                                                                                  FilterByOptions.FilterOperatorOptions.EqualsTo,
                                                                                  Account.Entity))
                    SearchOptions.FilterOptions.Add(New Elsazo.Core.FilterByOptions("RangeType",
                                                                                  FilterByOptions.FilterOperatorOptions.EqualsTo,
                                                                                  1))
                    SearchOptions.FilterOptions.Add(New Elsazo.Core.FilterByOptions("ProductGroup",
                                                                                  FilterByOptions.FilterOperatorOptions.EqualsTo,
                                                                                  "DOM"))


                    SearchOptions.FilterOptions.Add(New Elsazo.Core.FilterByOptions("Active",
                                                                                  FilterByOptions.FilterOperatorOptions.EqualsTo,
                                                                                  True))
                    SearchOptions.OrderOptions.Add(New Elsazo.Core.OrderByOptions("TS",
                                                                                OrderByOptions.Order.Descending))
                    Dim AccDomRanges As List(Of CustomerHAWBRangeExtraDetail) = client.Instance.Search(SearchOptions, 0, 0, 0)
                    ar = GetNewAccountStockRange(AccDomRanges)
                    If ar IsNot Nothing Then
                        Account.Ranges.Add(ar)
                    End If
                Next
            End Using
        Catch ex As Exception
            ' Any failure stops the loop. Accounts already handled keep the ranges added to them,
            ' later accounts get none, and the exception message becomes the Description.
            Helpers.LogExceptions(ex.Message, "GetAccountsStockRanges", 6)
            _CallResponse.Result = False
            _CallResponse.Description = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' No input checks are done here.
    ''' </summary>
    Protected Overrides Sub Validate()
    End Sub

    ''' <summary>
    ''' Returns the first range in list order whose Remaining count equals its size, or Nothing when
    ''' none does or the list is empty.
    ''' </summary>
    Private Function GetNewAccountStockRange(Ranges As List(Of Elsazo.AlbeRel.ExpAcc.Contracts.CustomerHAWBRangeExtraDetail)) As RegisteredAccountRangeRecord
        Dim rangeOK As RegisteredAccountRangeRecord = Nothing
        For Each d As Elsazo.AlbeRel.ExpAcc.Contracts.CustomerHAWBRangeExtraDetail In Ranges
            ' The last digit of each bound is dropped before counting. Example: FromNumber
            ' 12345670 and ToNumber 12345699 give 1234567 and 1234569, so inrange is 3, and the
            ' range is taken only when Remaining is 3. A one-digit bound leaves an empty string,
            ' Convert.ToInt64 throws, and the whole Process fails.
            Dim fromN As Int64 = Convert.ToInt64(d.FromNumber.ToString().Substring(0, d.FromNumber.ToString().Length - 1))
            Dim toN As Int64 = Convert.ToInt64(d.ToNumber.ToString().Substring(0, d.ToNumber.ToString().Length - 1))
            Dim remains As Integer = d.Remaining
            Dim inrange As Int64 = toN - fromN + 1
            If inrange = remains Then
                ' CurrentWaybill starts at the trimmed lower bound, since the match means no
                ' number in the range has been used. LastUsed is taken from TS.Value.
                rangeOK = New RegisteredAccountRangeRecord() With {.Active = d.Active,
                                                                   .CurrentWaybill = fromN,
                                                                   .FromWaybill = fromN,
                                                                   .ID = d.ID,
                                                                   .LastUsed = d.TS.Value,
                                                                   .ProductGroup = d.ProductGroup,
                                                                   .ToWaybill = toN,
                                                                   .RangeType = d.RangeType}
                Exit For
            End If
        Next
        Return rangeOK
    End Function

#End Region

End Class
