Imports System.ServiceModel

Namespace Contracts


  ''' <summary>
  ''' WCF exposes this interface as a service contract, and clients can call only the members marked
  ''' OperationContract.
  ''' </summary>
  <ServiceContract()>
    Public Interface IPreferredRateOnboardingService
        ''' <summary>
        ''' The whole record crosses the service boundary by serialization, so
        ''' PreferredRateOnboardingRecord must be serializable by WCF.
        ''' </summary>
        <OperationContract()>
        Function AddPreferredRateOnboarding(ByVal PreferredRateOnboardingRecord As PreferredRateOnboardingRecord) As Elsazo.Core.CallResponse

        ''' <summary>
        ''' PageIndex precedes PageSize here, the reverse of ICountryService.Search.
        ''' </summary>
        <OperationContract()>
        Function SearchOnboardingDetailsLists(ByVal SearchOptions As Elsazo.Core.SearchOptions, Optional ByVal PageIndex As Integer = Nothing, Optional ByVal PageSize As Integer = Nothing, Optional ByRef RecordsCount As Integer = Nothing) As List(Of PreferredRateOnboardingRecord)

        ''' <summary>
        ''' Returns Boolean rather than a CallResponse, unlike AddPreferredRateOnboarding.
        ''' </summary>
        <OperationContract()>
        Function UpdateOnboardingTierDetails(ByVal UserRegistrationID As Guid, ByVal TierName As String, ByVal TierId As Integer) As Boolean

        ''' <summary>
        ''' Like UpdateOnboardingTierDetails, this identifies the onboarding by UserRegistrationID,
        ''' but it takes only the active flag and no tier name or id.
        ''' </summary>
        <OperationContract()>
        Function UpdateOnboardingTierActiveStatusDetails(ByVal UserRegistrationID As Guid, ByVal Active As Boolean) As Boolean
    End Interface

End Namespace
