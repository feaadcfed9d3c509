' Contract for GST checks that return error codes for a waybill.
Namespace GstRulesValidators
    Public Interface IGstRuleValidator
        Function Validate(WaybillRecord As  Elsazo.ClientApps.ClickToShip.Lib.DataEntities.WaybillRecord) As List(Of ErrorCode)
    End Interface
End Namespace
