' Declares a WCF contract made up only of one-way operations for processing HAWB charges and
' document sessions. Callers send a request and get no reply, result or fault. Overloaded methods
' carry explicit Name values so that each operation name in the contract is unique.
Imports Elsazo.Core
Imports System.ServiceModel
Imports Elsazo.AlbeRel.ExpAcc.Contracts.Entities

<ServiceContract()> _
Public Interface IHAWBChargeServiceQC

    <OperationContract(IsOneWay:=True, Name:="ProcessHAWBChargeRecord")> _
    Sub ProcessHAWBCharge(ByVal ChargeRecord As HAWBCharge)

    ''' <summary>
    ''' This overload takes a whole Tracking.Contracts.Shipment plus a route, where the other
    ''' overload takes a charge record. Their Name values keep the two apart on the wire.
    ''' </summary>
    <OperationContract(IsOneWay:=True, Name:="ProcessHAWBChargeByHAWBrecord")> _
    Sub ProcessHAWBCharge(ByVal HAWB As Tracking.Contracts.Shipment, ByVal Route As String, Optional ByVal RefreshCharge As Boolean = False, Optional Linehauler As String = "")

    ''' <summary>
    ''' Obsolete without a message only warns callers at compile time; the operation is still
    ''' exposed and served.
    ''' </summary>
    <OperationContract(IsOneWay:=True, Name:="CalculateHAWBChargeByID")> _
    <Obsolete()> Sub CalculateHAWBChargeByID(ByVal ChargeID As Integer, ByVal RateSheetID As Integer)

    <OperationContract(IsOneWay:=True, Name:="IdentifyHAWBChargesAccountByID")> _
    <Obsolete()> Sub IdentifyHAWBChargesAccountByID(ByVal ChargeID As Integer, ByVal AccountID As Integer)

    ''' <summary>
    ''' Takes the same parameters as CalcHAWBCharges in IHAWBChargeService, but in this contract it
    ''' is exposed under the name CalculateHAWBCharges.
    ''' </summary>
    <OperationContract(IsOneWay:=True, Name:="CalculateHAWBCharges")> _
    Sub CalculateHAWBCharges(ByVal SessionGuid As Guid, ByVal ChargeIds As IEnumerable(Of Integer), ByVal RateSheetID As Integer, ByVal CompanyCode As String, ByVal CreatedBy As String)

    <OperationContract(IsOneWay:=True, Name:="IdentifyHAWBCharges")> _
    Sub IdentifyHAWBCharges(ByVal SessionGuid As Guid, ByVal ChargeIds As IEnumerable(Of Integer), ByVal AccountId As Integer, ByVal CompanyCode As String)


#Region "Documents"
    ''' <summary>
    ''' Completes the previous run of a MAWB session and starting a new run if there are any unexecuted MAWBs records
    ''' </summary>    
    <OperationContract(IsOneWay:=True, Name:="ExecuteDocumentsSession")> _
    Sub ExecuteDocumentsSession(ByVal SessionGUID As String, Optional ByVal DocumentDate As DateTime = #1/1/1900#, _
                                   Optional ByVal Final As Boolean = False, _
                                   Optional ByVal ConsolidateDocuments As Boolean = False, _
                                   Optional ByVal ExchangeRate As Single = -1, _
                                   Optional ByVal UpdateHAWBsChargesExchangeRate As Boolean = True)

    <OperationContract(IsOneWay:=True, Name:="ReconcileDocumentsSession")> _
    Sub ReconcileDocumentsSession(ByVal DocumentSessionDetailsDtos As IEnumerable(Of DocumentSessionDetailsDto))

#End Region

End Interface
