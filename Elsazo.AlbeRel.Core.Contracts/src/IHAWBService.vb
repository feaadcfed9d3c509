' Service contract for finding HAWBs and their linked MAWBs. Lookups go either by HAWBID or by
' HAWBNumber, Origin and ProductGroup, and an existence check uses the same three inputs.
' CheckHAWBExistance returns a HAWBExistence value and fills HAWBID through ByRef, which WCF sends
' back in the reply. Every operation is marked Obsolete, so code compiled against this interface
' gets warnings naming IWaybillService.
Imports System.ServiceModel

<ServiceContract()>
Public Interface IHAWBService

    <OperationContract()>
    <Obsolete("This method is deprecated, use Elsazo.Services.AlbeRel.Tracking.Contracts.IWaybillService.CheckHAWBExistance instead.")>
    Function GetHAWBMAWBsByHAWBID(ByVal HAWBID As Integer, SortingType As String) As List(Of HAWBMAWBsSearchByHAWBIDRecord)

    <OperationContract()>
    <Obsolete("This method is deprecated, use Elsazo.Services.AlbeRel.Tracking.Contracts.IWaybillService.GetHAWBsMAWBs instead.")>
    Function CheckHAWBExistance(ByVal HAWBNumber As String,
                                ByVal Origin As String,
                                ByVal ProductGroup As String,
                                ByRef HAWBID As Integer) As HAWBExistence

    <OperationContract()>
    <Obsolete("This method is deprecated, use Elsazo.Services.AlbeRel.Tracking.Contracts.IWaybillService.GetHAWBsMAWBs instead.")>
    Function GetHAWBMAWBsByHAWBNo(ByVal HAWBNumber As String,
                                  ByVal Origin As String,
                                  ByVal ProductGroup As String) As List(Of HAWBMAWBsSearchByHAWBNumberRecord)

End Interface

''' <summary>
''' Result type of CheckHAWBExistance; each member has an explicit number, so its integer value
''' stays fixed for code that casts or stores it.
''' </summary>
Public Enum HAWBExistence
    ' Summary:
    '     HAWB number does not exist
    HAWBDoesNotExist = 0
    ' Summary:
    '     HAWB number exists with DocType "H"
    HAWBExists = 1
    ' Summary:
    '     HAWB number exists more than once with DocType "H"
    HAWBExistsMoreThanOnce = 2
End Enum
