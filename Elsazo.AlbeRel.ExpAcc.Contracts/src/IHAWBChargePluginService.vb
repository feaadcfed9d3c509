' Declares a charge calculation plug-in that computes a HAWBCharge from a rate sheet and factor,
' returning a CallResponse.
Imports System.ServiceModel
Public Interface IHAWBChargePluginService
    Function CalculateCharge(ByRef ChargeRecord As HAWBCharge,
                             ByVal RateSheetID As Integer,
                             ByVal Factor As Integer,
                             ByRef AdditionalChargesRecords As List(Of HAWBChargesAddCharge)) As Elsazo.Core.CallResponse
End Interface
