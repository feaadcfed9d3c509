' Applies to EXP waybills with a dutiable product bound for receiver country NZ whose customs
' value is below 1000 NZD.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Namespace GstRulesProcessors
Public Class GstRuleProcessor_NZ : Implements IGstRuleProcessor

    Public Function DoesRuleApply(WaybillRecord As WaybillRecord, ProductRecord As ProductRecord) As Boolean Implements IGstRuleProcessor.DoesRuleApply
        ' Both the threshold and the customs value are converted to USD so that values in any
        ' currency compare on one scale. The test is strict, so a value equal to the threshold
        ' fails.
        Dim RefAmount As Single = LookupListsService.ConvertValueToUSD(1000.0F, "NZD")
        Dim AmountUSD As Single = LookupListsService.ConvertValueToUSD(WaybillRecord.Customs_Value, WaybillRecord.Customs_Currency)
        Return _
            String.Equals(WaybillRecord.Product_Group, "EXP", StringComparison.CurrentCultureIgnoreCase) AndAlso
            ProductRecord.Dutiable AndAlso
            String.Equals(WaybillRecord.Rcpt_Country, "NZ", StringComparison.CurrentCultureIgnoreCase) AndAlso
            AmountUSD < RefAmount
    End Function
End Class
End Namespace
