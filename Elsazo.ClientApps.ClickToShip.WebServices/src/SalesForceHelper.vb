' Looks up a customer account by posting search options as JSON to a remote REST API and mapping
' the first match into the local Account contract. GetAccount builds a paged request.
' SearchAccounts lazily creates the shared HttpClient from the REACH_API setting and adds the
' event-name header. PostRequest serializes and sends the request synchronously, then either
' deserializes the reply or throws a ServiceException built from the error body. SearchAccounts
' and GetAccount each wrap exceptions again with their own message prefix.
Imports System.Net.Http
Imports System.Xml.Serialization
Imports Elsazo.ClientApps.ClickToShip.WebServices.SalesForceHelper
Imports Elsazo.Core
Imports Elsazo.Reach.Api.Contracts
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Serialization
Imports System.Web
Imports System.Configuration

Class SalesForceHelper

  ''' <summary>
  ''' Shared by all calls and created on the first SearchAccounts call; PostRequest relies on it
  ''' already being set.
  ''' </summary>
  Protected Shared Property Client As HttpClient
  ''' <summary>
  ''' Both settings are read once, when the class is first used; if either appSettings key is
  ''' missing, ToString fails during type initialization.
  ''' </summary>
  Private Shared ReadOnly SalesForceApi As String = ConfigurationManager.AppSettings.Item("REACH_API").ToString()
  Private Shared ReadOnly SalesForceApiEventName As String = ConfigurationManager.AppSettings.Item("SalesForceApiEventName").ToString()

  Public Shared Function SearchAccounts(request As SalesForceRequest) As SalesForceResponse(Of List(Of SalesForceModels))
    Try

      If Client Is Nothing Then
        Client = New HttpClient With {
        .BaseAddress = New Uri(SalesForceApi)
        }
      End If

      Dim additionalHeaders As New List(Of Tuple(Of String, String))

      additionalHeaders.Add(Tuple.Create("X-Event-Name", SalesForceApiEventName))

      ' Posts to the configured base address itself with no extra path, because the URL is built
      ' from BaseAddress alone.
      Return PostRequest(Of SalesForceRequest, SalesForceResponse(Of List(Of SalesForceModels)))($"{Client.BaseAddress}", request, additionalHeaders.ToArray())

    Catch ex As Exception
      ' Any failure, including a ServiceException from PostRequest, is replaced by a plain
      ' Exception that carries only the message text, so ErrorCode does not reach callers.
      Throw New Exception("SalesForce: API Errors: " + String.Join(",", ex.Message.ToString))
    End Try
  End Function


 
  Public Shared Function PostRequest(Of T, R)(url As String, model As T, ParamArray additionalHeaders As Tuple(Of String, String)()) As R
    Using msg As New HttpRequestMessage(HttpMethod.Post, New Uri(url))
      ' Property names are written in camelCase, e.g. PageIndex becomes pageIndex.
      Dim json = JsonConvert.SerializeObject(model, New JsonSerializerSettings() With {
        .ContractResolver = New CamelCasePropertyNamesContractResolver()
      })
      msg.Content = New StringContent(json, System.Text.Encoding.UTF8, "application/json")

      If additionalHeaders IsNot Nothing Then
        For Each header In additionalHeaders
          msg.Headers.Add(header.Item1, header.Item2)
        Next
      End If
      ' Blocks the calling thread until the response arrives; the body below is also read by
      ' blocking.
      Dim resp = Client.SendAsync(msg).GetAwaiter.GetResult
      If resp.IsSuccessStatusCode Then

        Return resp.Content.ReadAsAsync(Of R)().Result

      Else
        ' On a non-success status, the body is read as an error object, and its code and message
        ' become the thrown ServiceException's ErrorCode and ErrorMessage.
        Dim Response = JsonConvert.DeserializeObject(Of Elsazo.Reach.Api.Contracts.Error)(resp.Content.ReadAsStringAsync().Result, New JsonSerializerSettings() With {
            .ContractResolver = New CamelCasePropertyNamesContractResolver()
          })
        Throw New ServiceException() With {
          .ErrorCode = Response.Code,
          .ErrorMessage = Response.Message
        }
      End If

    End Using

  End Function

  Public Shared Function GetAccount(SearchOptions As SearchOptions) As SearchAccountsResponse

    Try

      ' Asks for the first page of up to 10 results, with the AccountDetailEnums extra parameter
      ' set to "1"; the dictionary is turned into a list of key-value pairs to fit
      ' extraParameters.
      Dim SearchAccountsRequest = New SalesForceRequest() With {
        .SearchOptions = SearchOptions,
        .extraParameters = New Dictionary(Of String, String) From {
          {"AccountDetailEnums", "1"}
        }.ToList(),
        .PageIndex = 0,
        .PageSize = 10
      }

      Dim SearchAccountsResponse = SearchAccounts(SearchAccountsRequest)

      Dim accountList As New List(Of Account)
      ' Only the first returned record is mapped; e.g. if three accounts match, the other two are
      ' dropped. An empty or missing result leaves Accounts as Nothing.
      If SearchAccountsResponse.ResultObject IsNot Nothing AndAlso SearchAccountsResponse.ResultObject.Count > 0 Then
        Dim AccountsSalesForce = SearchAccountsResponse.ResultObject.FirstOrDefault

        ' BillingTeam stays Nothing when the remote record has none; otherwise it is copied into a
        ' new Entity. Remote fields not listed here, such as status or contacts, are not carried
        ' over.
        accountList = New List(Of Account) From {
          New Account() With {
              .ID = AccountsSalesForce.ID,
              .AccountNo = AccountsSalesForce.AccountNo,
              .AccountName = AccountsSalesForce.AccountName,
              .EntityCode = AccountsSalesForce.EntityCode,
              .Currency = AccountsSalesForce.Currency,
              .PinNumber = AccountsSalesForce.PinNumber,
              .Blocked = AccountsSalesForce.Blocked,
              .TaxRegisterationNo = AccountsSalesForce.TaxRegisterationNo,
              .BillingTeam = If(AccountsSalesForce.BillingTeam Is Nothing,
                                Nothing,
                                New Entity() With {
                                  .EntityID = If(AccountsSalesForce.BillingTeam Is Nothing, 0, AccountsSalesForce.BillingTeam.EntityID),
                                  .EntityName = If(AccountsSalesForce.BillingTeam Is Nothing, Nothing, AccountsSalesForce.BillingTeam.EntityName)
                                })
          }
        }
      Else
        accountList = Nothing
      End If

      Dim accountResponse As New SearchAccountsResponse With {
        .Accounts = If(accountList IsNot Nothing, accountList, Nothing)
          }
      accountResponse.HasErrors = Convert.ToBoolean(SearchAccountsResponse.HasError)
      ' Exactly one notification is added, holding the remote result message, even when there is
      ' no error.
      accountResponse.Notifications = New List(Of Notification) From {
            New Notification() With {
            .Message = SearchAccountsResponse.ResultMessage
            }}

      Return accountResponse
    Catch ex As Exception
      ' Wraps the exception again, so a failure from SearchAccounts reaches the caller with both
      ' message prefixes.
      Throw New Exception("Error while getting Account: " + String.Join(",", ex.Message.ToString))
    End Try
  End Function


End Class



''' <summary>
''' Describes one account in the search response; each JsonProperty name is the camelCase key read
''' from the response body.
''' </summary>
Public Class SalesForceModels
  <JsonProperty("id")>
  Property ID As Integer
  <JsonProperty("accountName")>
  Property AccountName As String
  <JsonProperty("currency")>
  Property Currency As String
  <JsonProperty("legalCountry")>
  Property LegalCountry As String
  <JsonProperty("legalCity")>
  Property LegalCity As String
  <JsonProperty("legalZIPCode")>
  Property LegalZIPCode As String
  <JsonProperty("businessType")>
  Property BusinessType As String
  <JsonProperty("entityCode")>
  Property EntityCode As String
  <JsonProperty("accountNo")>
  Property AccountNo As String
  <JsonProperty("status")>
  Property Status As Integer
  <JsonProperty("segmentCode")>
  Property SegmentCode As String
  <JsonProperty("creditTerms")>
  Property CreditTerms As String
  ''' <summary>
  ''' GainedDate and TaxRate are nullable so that a JSON null is accepted for them.
  ''' </summary>
  <JsonProperty("gainedDate")>
  Property GainedDate As Nullable(Of Date)
  <JsonProperty("deleted")>
  Property Deleted As Boolean
  <JsonProperty("blocked")>
  Property Blocked As Boolean
  <JsonProperty("legalName")>
  Property LegalName As String
  <JsonProperty("accountFriendlyName")>
  Property AccountFriendlyName As String
  <JsonProperty("pinNumber")>
  Property PinNumber As String
  <JsonProperty("taxRate")>
  Property TaxRate As Nullable(Of Single)
  <JsonProperty("arAccountNo")>
  Property ArAccountNo As String
  <JsonProperty("billingTeam")>
  Property BillingTeam As SalesForceEntity
  <JsonProperty("billingContact")>
  Property BillingContact As SalesForceContact
  <JsonProperty("creditCollector")>
  Property CreditCollector As SalesForceEmployee
  <JsonProperty("customer")>
  Property Customer As SalesForceCustomer
  <JsonProperty("taxRegisterationNo")>
  Property TaxRegisterationNo As String
End Class

Public Class SalesForceEntity
  <JsonProperty("entityID")>
  Property EntityID As Integer
  <JsonProperty("entityName")>
  Property EntityName As String
End Class


Public Class SalesForceContact
  <JsonProperty("faxNumber")>
  Property FaxNumber As String
  <JsonProperty("firstName")>
  Property FirstName As String
  <JsonProperty("lastName")>
  Property LastName As String
  <JsonProperty("emailAddress")>
  Property EmailAddress As String
  <JsonProperty("addresses")>
  Property Addresses As ICollection(Of SalesForceContactAddress)
End Class
