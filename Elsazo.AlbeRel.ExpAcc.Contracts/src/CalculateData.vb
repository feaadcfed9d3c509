' Bundles the inputs and results passed to IAsyncPluginCalcService.Calculate; Succeeded defaults
' to False until something sets it.
Imports Elsazo.AlbeRel.ExpAcc
Public Class CalculateData
    Public Property Charge As HAWBCharge
    Public Property RateSheetId As Integer
    Public Property Factor As Integer
    Public Property ChargeDetails As IEnumerable(Of HAWBChargeDetails)
    Public Property Succeeded As Boolean = False
    Public Property [Error] As String = ""
End Class
