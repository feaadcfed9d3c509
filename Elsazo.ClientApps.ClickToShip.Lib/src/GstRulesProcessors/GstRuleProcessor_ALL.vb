' Applies to every dutiable product on an EXP waybill, whatever its countries or city. Any waybill
' for which the IN, JO, AU or NZ rule applies also satisfies this one.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Namespace GstRulesProcessors
Public Class GstRuleProcessor_ALL : Implements IGstRuleProcessor

    Public Function DoesRuleApply(WaybillRecord As WaybillRecord, ProductRecord As ProductRecord) As Boolean Implements IGstRuleProcessor.DoesRuleApply
        Return _
            String.Equals(WaybillRecord.Product_Group, "EXP", StringComparison.CurrentCultureIgnoreCase) AndAlso
            ProductRecord.Dutiable
    End Function

End Class
End Namespace
