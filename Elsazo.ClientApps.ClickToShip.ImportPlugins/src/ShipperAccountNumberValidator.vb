' Validates the shipper account field of an import. Every account used must exist and not be
' blocked, and each must hold enough stock in both its EXP and DOM ranges to cover its rows.
' Validate first builds per-account row counts: a single account for all rows when no column is
' mapped, or one entry per distinct column value. It then fetches each account's stock counts from
' AccountService and checks existence and blocking, returning early on any failure. Only after
' that does it compare stock against row counts.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities

Public Class ShipperAccountNumberValidator
    Implements IImportFieldValidator

    ''' <summary>
    ''' Pairs an account number with the number of import rows that use it.
    ''' </summary>
    Private Class AccountNumberWaybillsCount

        Public Property AccountNumber As String
        Public Property WaybillsCount As Integer

    End Class

#Region "Members"

    ''' <summary>
    ''' Both lists are instance fields filled by Validate. Entries added in one call remain for
    ''' later calls on the same instance, and _Accounts is reassigned only in the mapped-column
    ''' branch.
    ''' </summary>
    Private _Accounts As New List(Of AccountNumberWaybillsCount)
    Private _AccountsRanges As New List(Of AccountRangesCounts)

#End Region

#Region "Methods"

    ''' <summary>
    ''' Validates Account Number field
    ''' </summary>
    ''' <param name="ImportFieldValidationInput"></param>
    ''' <param name="DataTable"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Validate(ImportFieldValidationInput As ImportFieldValidationInput, ByVal DataTable As DataTable) As ImportFieldValidationResult Implements IImportFieldValidator.Validate
        Dim ImportFieldValidationResult As New ImportFieldValidationResult With {.FieldName = ImportFieldValidationInput.DisplayName}


        Dim SystemSettingsRecord As SystemSettingRecord = SettingsService.GetSettings

        If ImportFieldValidationInput IsNot Nothing Then
            If ImportFieldValidationInput.SourceFieldName.Trim.ToLower = "(none)" Then
                Dim SupplierAccountNo As String = String.Empty
                Dim SupplierStockCount As Dictionary(Of String, Integer) = Nothing

                If ImportFieldValidationInput.UserSuppliedValue IsNot Nothing AndAlso Not String.IsNullOrEmpty(CStr(ImportFieldValidationInput.UserSuppliedValue)) Then
                    'If (none) was selected but the user has selected  a value check that instead of the default (signed-in customer account)
                    SupplierAccountNo = ImportFieldValidationInput.UserSuppliedValue.ToString
                Else
                    SupplierAccountNo = SystemSettingsRecord.Customer_AcctNo

                End If

                SupplierStockCount = AccountService.GetAccountStockCount(SupplierAccountNo)

                ' With no column mapped, one account is charged with every row; for example, 40
                ' rows give that account a waybill count of 40.
                _Accounts.Add(New AccountNumberWaybillsCount With {.AccountNumber = SupplierAccountNo, .WaybillsCount = DataTable.Rows.Count})

                _AccountsRanges.Add(New AccountRangesCounts With {.AccountNumber = SupplierAccountNo, .Ranges = SupplierStockCount, .WaybillsCount = DataTable.Rows.Count})

            Else
                'Group by account number
                _Accounts = (From _DataRow In DataTable.AsEnumerable Group _DataRow By AccountNumber = _DataRow.Field(Of String)(ImportFieldValidationInput.SourceFieldName) Into AccountGroup = Group Select New AccountNumberWaybillsCount With {.AccountNumber = AccountNumber, .WaybillsCount = AccountGroup.Count}).ToList
                ' Each account group found above gets its own stock lookup, so the number of
                ' service calls equals the number of distinct account values.
                For Each Account As AccountNumberWaybillsCount In _Accounts
                    Dim AccountStockCount As Dictionary(Of String, Integer) = AccountService.GetAccountStockCount(Account.AccountNumber)
                    _AccountsRanges.Add(New AccountRangesCounts With {.AccountNumber = Account.AccountNumber, .Ranges = AccountStockCount, .WaybillsCount = Account.WaybillsCount})
                Next
            End If
        End If


        For Each Account As AccountNumberWaybillsCount In _Accounts
            'Get the account record 
            Dim AccountRecord As AccountRecord = AccountService.GetByNumberAccountRecord(Account.AccountNumber)
            If AccountRecord Is Nothing Then
                ImportFieldValidationResult.ErrorCodes.Add(New ErrorCode("AccountNotFoundWithValue", {Account.AccountNumber}))
            Else
                If AccountRecord.IsBlocked Then
                    ImportFieldValidationResult.ErrorCodes.Add(New ErrorCode("BlockedAccountWithValue", {Account.AccountNumber}))
                End If
            End If
        Next

        ' Stock is checked only when every account exists and is unblocked, so a missing account
        ' never reaches the range comparison below.
        If ImportFieldValidationResult.ErrorCodes.Count > 0 Then
            Return ImportFieldValidationResult
        End If


        For Each AccountRanges As AccountRangesCounts In _AccountsRanges
            ' Both the EXP and DOM counts must be at least the account's row count. For example,
            ' EXP 5 and DOM 10 against 8 rows fails because 5 is less than 8. The stock dictionary
            ' must contain both keys.
            If AccountRanges.Ranges("EXP") < AccountRanges.WaybillsCount OrElse AccountRanges.Ranges("DOM") < AccountRanges.WaybillsCount Then
                ImportFieldValidationResult.ErrorCodes.Add(New ErrorCode("InsufficientStockRange", Nothing))
                ' At most one InsufficientStockRange error is reported, however many accounts are
                ' short.
                Exit For
            End If
        Next

        Return ImportFieldValidationResult

    End Function

#End Region

End Class
