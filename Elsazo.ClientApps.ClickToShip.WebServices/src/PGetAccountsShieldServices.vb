' Looks up the shield-service settings of each account in the list given to the constructor and
' writes the results onto those entries. For each account, the code reads company records for the
' account's country from DAL and uses them to find the CRM account through SalesForceHelper. It
' then makes four property lookups by that account's ID, using one customer-service client that
' stays open for the whole loop. The first account that cannot be resolved stops the loop. Entries
' already processed keep their values, and CallResponse reports the failure; otherwise
' CallResponse.Result is set to True.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Imports Elsazo.Core
Imports Elsazo.AlbeRel.ExpAcc.Contracts
Imports Elsazo.Reach.Api.Contracts

Friend Class PGetAccountsShieldServices
  Inherits BaseProcess

#Region "Properties"

  Private _ClientInfo As ClientInfo = Nothing
  ''' <summary>
  ''' The same list passed to the constructor; Process fills in shield fields on its entries rather
  ''' than building a new list.
  ''' </summary>
  Private _AccountsShieldServices As List(Of AccountShieldServices) = Nothing
  Private _CallResponse As Common.Contracts.CallResponse = Nothing
#End Region

#Region "External Properties"
  Friend ReadOnly Property AccountsShieldServices As List(Of AccountShieldServices)
    Get
      Return _AccountsShieldServices
    End Get
  End Property

  Friend ReadOnly Property CallResponse As Common.Contracts.CallResponse
    Get
      Return _CallResponse
    End Get
  End Property
#End Region

#Region "Constructors"

  Friend Sub New(ClientInfo As ClientInfo, AccountsShieldServices As List(Of AccountShieldServices))
    _ClientInfo = ClientInfo
    _AccountsShieldServices = AccountsShieldServices
  End Sub

  Private Sub New()
  End Sub

#End Region

#Region "Methods"

  Protected Overrides Sub Process()
    _CallResponse = New Common.Contracts.CallResponse
    Try
      ' Both clients stay open across every account in the loop. The endpoint name for the first
      ' is the interface's full name with "_v2" appended; the second uses the bare full name.
      Using CRMService As New CoreClient(Of Elsazo.Reach.Api.Contracts.IClientService)(GetType(Elsazo.Reach.Api.Contracts.IClientService).FullName & "_v2", Nothing, Nothing)
        Using ExpAccService As New CoreClient(Of Elsazo.AlbeRel.ExpAcc.Contracts.ICustomerService)(GetType(Elsazo.AlbeRel.ExpAcc.Contracts.ICustomerService).FullName, Nothing, Nothing)
          For Each AccountsShieldServices As AccountShieldServices In _AccountsShieldServices
            Dim Options As New SearchOptions()
            Dim CompanyRecords As List(Of Elsazo.DbModels.SysData.SysCompany) = Nothing
            Dim AccountResponse As SearchAccountsResponse
            Dim Account As Account
            Dim ExportCustomerShieldProperty As CustomerProperty
            Dim DomesticCustomerShieldProperty As CustomerProperty
            Dim ExportCustomerShieldAllMyShipmentsProperty As CustomerProperty
            Dim DomesticCustomerShieldAllMyShipmentsProperty As CustomerProperty
            Using D As New DAL()
              ' DAL is disposed right after the read, so each account opens its own short-lived
              ' DAL.
              CompanyRecords = D.GetEntities(AccountsShieldServices.AccountCountryCode)
            End Using
            With Options.FilterOptions
              .Add(New FilterByOptions("AccountNo", FilterByOptions.FilterOperatorOptions.EqualsTo, AccountsShieldServices.AccountNumber))
              ' Only company codes that are not numeric go into the EntityCode list. For example,
              ' codes "ABC" and "123" give a filter list of just "ABC".
              .Add(New FilterByOptions("EntityCode", FilterByOptions.FilterOperatorOptions.EqualsToList, CompanyRecords.Where(Function(o) Not IsNumeric(o.Code)).Select(Function(o) o.Code).ToList()))
              .Add(New FilterByOptions("Deleted", FilterByOptions.FilterOperatorOptions.EqualsTo, False))
            End With
            AccountResponse = SalesForceHelper.GetAccount(Options)
            ' Any of these three checks throws. The catch below turns that into a failed
            ' CallResponse and skips the remaining accounts.
            If AccountResponse Is Nothing Then
              Throw New Exception("Failed to get account information for account number " & AccountsShieldServices.AccountNumber)
            ElseIf AccountResponse.HasErrors Then
              Throw New Exception("Account number " & AccountsShieldServices.AccountNumber & " errors: " & String.Join(",", AccountResponse.Notifications.Select(Function(o) o.Message)))
            ElseIf AccountResponse.Accounts Is Nothing OrElse AccountResponse.Accounts.Count = 0 Then
              Throw New Exception("Customer not found for account number " & AccountsShieldServices.AccountNumber)
            End If
            ' When several accounts match, only the first one returned is used.
            Account = AccountResponse.Accounts.First()
            ' Product group "EXP" or "DOM", code "SERVICE" and value "SHIELD" pick the shield
            ' property. Its ProductTypes is copied only when a match exists, so a missing property
            ' leaves the entry's field as it was.
            ExportCustomerShieldProperty = GetCustomerProperty(ExpAccService, Account.ID, "EXP", "SERVICE", "SHIELD")
            If Not ExportCustomerShieldProperty Is Nothing Then
              AccountsShieldServices.ExpShieldServices = ExportCustomerShieldProperty.ProductTypes
            End If
            DomesticCustomerShieldProperty = GetCustomerProperty(ExpAccService, Account.ID, "DOM", "SERVICE", "SHIELD")
            If Not DomesticCustomerShieldProperty Is Nothing Then
              AccountsShieldServices.DomShieldServices = DomesticCustomerShieldProperty.ProductTypes
            End If
            ExportCustomerShieldAllMyShipmentsProperty = GetCustomerProperty(ExpAccService, Account.ID, "EXP", "SERVICE", "SHIELDAllMyShipments")
            If ExportCustomerShieldAllMyShipmentsProperty IsNot Nothing Then
              Dim IsEnabled As Boolean = False
              ' Value1 must parse as a Boolean, case-insensitive "true" or "false". Anything else,
              ' such as "yes", leaves the flag unchanged.
              If Boolean.TryParse(ExportCustomerShieldAllMyShipmentsProperty.Value1, IsEnabled) Then
                AccountsShieldServices.IsShieldAllExpShipmentsEnabled = IsEnabled
              End If
              Dim Amount As Single = 0
              ' Value2 such as "250.5" becomes 250.5. A value that does not parse leaves the
              ' amount untouched, while Value3 is copied as the currency whatever it holds.
              If Single.TryParse(ExportCustomerShieldAllMyShipmentsProperty.Value2, Amount) Then
                AccountsShieldServices.ShieldAllExpShipmentsAmount = Amount
              End If
              AccountsShieldServices.ShieldAllExpShipmentsCurrency = ExportCustomerShieldAllMyShipmentsProperty.Value3
            End If
            DomesticCustomerShieldAllMyShipmentsProperty = GetCustomerProperty(ExpAccService, Account.ID, "DOM", "SERVICE", "SHIELDAllMyShipments")
            If DomesticCustomerShieldAllMyShipmentsProperty IsNot Nothing Then
              Dim IsEnabled As Boolean = False
              If Boolean.TryParse(DomesticCustomerShieldAllMyShipmentsProperty.Value1, IsEnabled) Then
                AccountsShieldServices.IsShieldAllDomShipmentsEnabled = IsEnabled
              End If
              Dim Amount As Single = 0
              If Single.TryParse(DomesticCustomerShieldAllMyShipmentsProperty.Value2, Amount) Then
                AccountsShieldServices.ShieldAllDomShipmentsAmount = Amount
              End If
              AccountsShieldServices.ShieldAllDomShipmentsCurrency = DomesticCustomerShieldAllMyShipmentsProperty.Value3
            End If
          Next
        End Using
      End Using
      ' Reached only after every account was processed without an exception.
      _CallResponse.Result = True
      _CallResponse.Description = String.Empty
    Catch ex As Exception
      LogExceptions(ex.Message, "GetAccountsShieldServices", 6)
      _CallResponse.Result = False
      _CallResponse.Description = ex.Message
    End Try
  End Sub

  ''' <summary>
  ''' Searches customer properties with four equality filters and returns the first match, or
  ''' Nothing when none matches. If the service returns no list at all, FirstOrDefault throws and
  ''' the caller's catch reports the failure.
  ''' </summary>
  Private Function GetCustomerProperty(Service As CoreClient(Of ICustomerService), CustomerID As Integer, ProductGroup As String, PropertyCode As String, Value As String) As CustomerProperty
    Dim Options As New SearchOptions()
    With Options
      .FilterOptions.Add(New FilterByOptions("CustomerID", FilterByOptions.FilterOperatorOptions.EqualsTo, CustomerID))
      .FilterOptions.Add(New FilterByOptions("ProductGroup", FilterByOptions.FilterOperatorOptions.EqualsTo, ProductGroup))
      .FilterOptions.Add(New FilterByOptions("PropertyCode", FilterByOptions.FilterOperatorOptions.EqualsTo, PropertyCode))
      .FilterOptions.Add(New FilterByOptions("Value", FilterByOptions.FilterOperatorOptions.EqualsTo, Value))
    End With
    Return Service.Instance.SearchCustomerProperties(Options, 0, 0, Nothing).FirstOrDefault()
  End Function

  Protected Overrides Sub Validate()
  End Sub

#End Region

End Class
