' Fills in the express and domestic COD limits on each supplied registered account by finding the
' account in the customer system and reading its COD customer properties. Process walks the list
' given to the constructor. For each account it builds a search from the account number, the
' non-numeric entity codes of the account's country and a not-deleted flag, then asks
' GetCustomerProperty for the "EXP" and "DOM" COD properties of the first matching customer. The
' records are changed in place, so callers read the limits through Accounts after the run, and
' CallResponse reports success or the first error message.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.Core
Imports Elsazo.Core.Components
Imports Elsazo.AlbeRel.Core.Contracts
Imports Elsazo.AlbeRel.ExpAcc.Contracts
Imports Elsazo.DbModels.SysData

Friend Class PGetCODLimitSettings
    Inherits BaseProcess

#Region "Fields"

    Private _ClientInfo As ClientInfo = Nothing
    Private _Accounts As List(Of RegisteredAccountRecord) = Nothing
    Private _CallResponse As Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse = Nothing

#End Region

#Region "Properties"

    ''' <summary>
    ''' Returns the same list instance that was passed to the constructor, which Process updates in
    ''' place.
    ''' </summary>
    ReadOnly Property Accounts() As List(Of RegisteredAccountRecord)
        Get
            Return _Accounts
        End Get
    End Property

    Friend ReadOnly Property CallResponse() As Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse
        Get
            Return Me._CallResponse
        End Get
    End Property

#End Region

#Region "Methods"

    Friend Sub New(ByVal ClientInfo As ClientInfo, ByVal Accounts As List(Of RegisteredAccountRecord))
        _ClientInfo = ClientInfo
        _Accounts = Accounts
    End Sub

    Protected Overrides Sub Process()

        ' Result starts as True so that a run over an empty account list still reports success.
        _CallResponse = New Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse With {.Result = True, .Description = String.Empty}

        Try

            Using settings = New CoreClient(Of Elsazo.AlbeRel.Core.Contracts.ISettingService)(GetType(Elsazo.AlbeRel.Core.Contracts.ISettingService).FullName, Nothing, Nothing)
                Using expAcc = New CoreClient(Of ICustomerService)(GetType(ICustomerService).FullName, Nothing, Nothing)
                    ' Accounts are handled in list order, and a throw for one account ends the
                    ' loop. Accounts earlier in the list keep the limits already written, while
                    ' later accounts are left untouched.
                    For Each acct In _Accounts

                        ' Get customer properties linked to account number
                        Dim search As New SearchOptions
                        Dim entities As List(Of SysCompany)

                        Using dataAccess = New DAL

                            ' Entities for the account's country feed the EntityCode filter,
                            ' keeping only the non-numeric codes. For example, codes "AB" and "12"
                            ' give the list {"AB"}.
                            entities = dataAccess.GetEntities(acct.CountryCode)

                        End Using

                        search.FilterOptions.Add(New FilterByOptions("AccountNo", FilterByOptions.FilterOperatorOptions.EqualsTo, acct.Number))
                        search.FilterOptions.Add(New FilterByOptions("EntityCode", FilterByOptions.FilterOperatorOptions.EqualsToList, (From e In entities Where Not IsNumeric(e.Code) Select e.Code).ToList))
                        search.FilterOptions.Add(New FilterByOptions("Deleted", FilterByOptions.FilterOperatorOptions.EqualsTo, False))

                        Dim Response = SalesForceHelper.GetAccount(search)

                        ' A missing response, or one with errors, becomes an exception that the
                        ' Catch turns into a failed CallResponse carrying this message.
                        If Response Is Nothing Then
                            Throw New Exception("Failed to get account information for account number " & acct.Number)
                        ElseIf Response.HasErrors Then
                            Throw New Exception("Account number " & acct.Number & " errors: " & String.Join(",", Response.Notifications.Select(Function(o) o.Message)))
                        Else
                            ' Count is used as a Boolean here, so any nonzero count passes. When
                            ' several accounts match, only the first is used. When none match, the
                            ' record's limits stay as they were.
                            If Response.Accounts IsNot Nothing AndAlso Response.Accounts.Count Then
                                Dim account = Response.Accounts.First
                                Dim expProp = GetCustomerProperty(expAcc, account.ID, "EXP", "COD")

                                ' A missing property leaves the existing limit on the record as it
                                ' was rather than clearing it.
                                If expProp IsNot Nothing Then
                                    acct.ExpCODLimit = expProp.Value1
                                End If

                                Dim domProp = GetCustomerProperty(expAcc, account.ID, "DOM", "COD")

                                If domProp IsNot Nothing Then
                                    acct.DomCODLimit = domProp.Value1
                                End If

                            End If
                        End If

                    Next

                    _CallResponse.Result = True

                End Using
            End Using

        Catch ex As Exception

            Helpers.LogExceptions("GetCODLimitSettings", ex.Message, Elsazo.ClientApps.Lib.Framework.Common.Enumerations.LogLevel.Error)

            _CallResponse.Result = False
            _CallResponse.Description = ex.Message

        End Try

    End Sub

    Protected Overrides Sub Validate()

    End Sub

    ''' <summary>
    ''' Searches the customer properties by customer id, product group and property code and returns
    ''' the first match, or Nothing when the search yields none. The open service client is passed
    ''' in, so one connection serves both lookups for every account.
    ''' </summary>
    Private Function GetCustomerProperty(ByVal Service As CoreClient(Of Elsazo.AlbeRel.ExpAcc.Contracts.ICustomerService), ByVal CustomerID As Integer, ByVal ProductGroup As String, ByVal PropertyCode As String) As CustomerProperty

        Dim s = New SearchOptions

        s.FilterOptions.Add(New FilterByOptions("CustomerID", FilterByOptions.FilterOperatorOptions.EqualsTo, CustomerID))
        s.FilterOptions.Add(New FilterByOptions("ProductGroup", FilterByOptions.FilterOperatorOptions.EqualsTo, ProductGroup))
        s.FilterOptions.Add(New FilterByOptions("PropertyCode", FilterByOptions.FilterOperatorOptions.EqualsTo, PropertyCode))

        Return Service.Instance.SearchCustomerProperties(s, 0, 0, 0).FirstOrDefault

    End Function

#End Region

End Class
