' Declares the WCF service contract that clients call. Each OperationContract method becomes a
' request-reply operation named after the method, and the data contract serializer carries its
' parameters and results, for example AccountActivityRequest in and AccountActivityResponse out.
Imports Elsazo.Core.Contracts
Imports Elsazo.Reach.Api.Contracts.Enums
Imports System.ServiceModel

<ServiceContract> _
Public Interface IClientService

    <OperationContract()> _
    Function SaveAccountActivity(ByVal AccountActivityRequest As Elsazo.Reach.Api.Contracts.AccountActivityRequest) As AccountActivityResponse

    <OperationContract()> _
    Function SaveLead(ByVal LeadRequest As Elsazo.Reach.Api.Contracts.Lead) As LeadResponse

    <OperationContract()> _
    Function SearchAccounts(ByVal SearchAccountRequest As Elsazo.Reach.Api.Contracts.SearchAccountsRequest) As SearchAccountsResponse

    ''' <summary>
    ''' The Object result must be of a type the serializer already knows. The True default for
    ''' ReturnDefault applies only to callers compiled against this interface, and on the wire the
    ''' flag is sent like any other parameter.
    ''' </summary>
    <OperationContract()> _
    Function GetSetting(ByVal SettingType As Integer, ByVal SettingKey As String, ByVal SettingID As Integer, Optional ByVal ReturnDefault As Boolean = True) As Object

    <OperationContract()> _
    Function GetMarketSegments() As List(Of Elsazo.Reach.Api.Contracts.MarketSegment)

    <OperationContract()> _
    Function GetCustomer(ByVal CustomerID As Integer) As GetCustomerResponse

    <OperationContract()> _
  Function SearchECustomEUCustomers(ByVal _SearchECustomEUCustomersRequest As Elsazo.Reach.Api.Contracts.SearchECustomEUCustomersRequest) As Elsazo.Reach.Api.Contracts.SearchECustomEUCustomersResponce

    <OperationContract()> _
  Function GetAccountExtendedParameters(ByVal _GetAccountExtendedParametersRequest As Elsazo.Reach.Api.Contracts.GetAccountExtendedParametersRequest) As GetAccountExtendedParametersResponce

End Interface
