' Declares the WCF contract for user settings: lookups of a user or employee by SearchOptions,
' user charge codes with deletion, saving a user, and a paged user search.
Imports System.ServiceModel
Imports Elsazo.Core
<ServiceContract()>
Public Interface IEntitiesUserSettingsService

    <OperationContract()>
    Function GetUser(SearchInput As SearchOptions) As ExpAccUser

    <OperationContract()>
    Function GetEmployee(SearchInput As SearchOptions) As Employee

    ''' <summary>
    ''' PageIndex comes before PageSize, and both are required here, unlike the optional paging on
    ''' the other searches.
    ''' </summary>
    <OperationContract()>
    Function GetUserChargeCodes(SearchInput As SearchOptions, PageIndex As Integer, PageSize As Integer,
                                ByRef RecordCount As Integer) As List(Of Entities.UserChargesCode)

    <OperationContract()>
    Sub DeleteUserChargeCode(ChargeCodeId As Integer)

    <OperationContract()>
    Function SaveUser(ByVal ExpAccUser As ExpAccUser) As ExpAccUser

    ''' <summary>
    ''' NeedID is a required Integer in addition to the usual SearchOptions and paging arguments.
    ''' </summary>
    <OperationContract()>
    Function SearchUsers(ByVal SearchInput As SearchOptions,
                         ByVal NeedID As Integer,
                         Optional ByVal PageSize As Integer = 0,
                         Optional ByVal PageIndex As Integer = 0,
                         Optional ByRef RecordCount As Integer = 0) As List(Of EmployeeDto)


End Interface
