' Applies to EXP waybills with a dutiable product whose shipper country is IN. It tests the sender
' side rather than the receiver country.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Namespace GstRulesProcessors
Public Class GstRuleProcessor_IN : Implements IGstRuleProcessor

    Public Function DoesRuleApply(WaybillRecord As WaybillRecord, ProductRecord As ProductRecord) As Boolean Implements IGstRuleProcessor.DoesRuleApply
        Return _
            String.Equals(WaybillRecord.Product_Group, "EXP", StringComparison.CurrentCultureIgnoreCase) AndAlso
            ProductRecord.Dutiable AndAlso
            String.Equals(WaybillRecord.Shpr_Country, "IN", StringComparison.CurrentCultureIgnoreCase)
    End Function

End Class
End Namespace
