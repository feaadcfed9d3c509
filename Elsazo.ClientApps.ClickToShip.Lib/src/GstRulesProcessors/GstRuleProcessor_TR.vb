' Applies to every EXP waybill whose receiver country is TR, with no check on the product's
' Dutiable flag, so the ProductRecord argument is not read.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Namespace GstRulesProcessors
Public Class GstRuleProcessor_TR : Implements IGstRuleProcessor

    Public Function DoesRuleApply(WaybillRecord As WaybillRecord, ProductRecord As ProductRecord) As Boolean Implements IGstRuleProcessor.DoesRuleApply
        Return _
            String.Equals(WaybillRecord.Product_Group, "EXP", StringComparison.CurrentCultureIgnoreCase) AndAlso
            String.Equals(WaybillRecord.Rcpt_Country, "TR", StringComparison.CurrentCultureIgnoreCase)
    End Function

End Class
End Namespace
