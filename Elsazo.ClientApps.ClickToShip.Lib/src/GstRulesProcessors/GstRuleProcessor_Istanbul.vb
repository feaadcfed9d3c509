' Applies to EXP waybills shipped from the city Istanbul in shipper country TR, whether or not the
' product is dutiable. Both country and city must match, compared case-insensitively under the
' current culture.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Namespace GstRulesProcessors
Public Class GstRuleProcessor_Istanbul : Implements IGstRuleProcessor

    Public Function DoesRuleApply(WaybillRecord As WaybillRecord, ProductRecord As ProductRecord) As Boolean Implements IGstRuleProcessor.DoesRuleApply
        Return _
            String.Equals(WaybillRecord.Product_Group, "EXP", StringComparison.CurrentCultureIgnoreCase) AndAlso
            String.Equals(WaybillRecord.Shpr_Country, "TR", StringComparison.CurrentCultureIgnoreCase) AndAlso
            String.Equals(WaybillRecord.Shpr_City, "Istanbul", StringComparison.CurrentCultureIgnoreCase)
    End Function

End Class
End Namespace
