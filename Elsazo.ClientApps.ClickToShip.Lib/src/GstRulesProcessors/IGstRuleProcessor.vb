' Contract for GST rule checks that decide, from a waybill and its product, whether a rule
' applies.
Namespace GstRulesProcessors
    Public Interface IGstRuleProcessor
        Function DoesRuleApply(WaybillRecord As  Elsazo.ClientApps.ClickToShip.Lib.DataEntities.WaybillRecord, ProductRecord As  Elsazo.ClientApps.ClickToShip.Lib.DataEntities.ProductRecord) As Boolean
    End Interface
End Namespace
