' Four GST rule checks, each answering DoesRuleApply for a waybill and product. Each matches the
' product group and one country on the waybill, with all comparisons case-insensitive under the
' current culture.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Namespace GstRulesProcessors
''' <summary>
''' Applies to a DOM waybill whose product is dutiable and whose shipper country is TN, while the
''' other classes in this file test EXP and the receiver country.
''' </summary>
Public Class GstRuleProcessor_TN : Implements IGstRuleProcessor

    Public Function DoesRuleApply(WaybillRecord As WaybillRecord, ProductRecord As ProductRecord) As Boolean Implements IGstRuleProcessor.DoesRuleApply
        Return _
            String.Equals(WaybillRecord.Product_Group, "DOM", StringComparison.CurrentCultureIgnoreCase) AndAlso
            ProductRecord.Dutiable AndAlso
            String.Equals(WaybillRecord.Shpr_Country, "TN", StringComparison.CurrentCultureIgnoreCase)
    End Function

End Class
''' <summary>
''' Matches EXP to receiver country SA, and unlike JO and AU, it does not check the product's
''' Dutiable flag.
''' </summary>
Public Class GstRuleProcessor_SA : Implements IGstRuleProcessor

    Public Function DoesRuleApply(WaybillRecord As WaybillRecord, ProductRecord As ProductRecord) As Boolean Implements IGstRuleProcessor.DoesRuleApply
        Return _
            String.Equals(WaybillRecord.Product_Group, "EXP", StringComparison.CurrentCultureIgnoreCase) AndAlso
         String.Equals(WaybillRecord.Rcpt_Country, "SA", StringComparison.CurrentCultureIgnoreCase)
    End Function


End Class
''' <summary>
''' JO and AU share one shape: the EXP group, a dutiable product and a match on the receiver
''' country.
''' </summary>
Public Class GstRuleProcessor_JO : Implements IGstRuleProcessor

    Public Function DoesRuleApply(WaybillRecord As WaybillRecord, ProductRecord As ProductRecord) As Boolean Implements IGstRuleProcessor.DoesRuleApply
        Return _
            String.Equals(WaybillRecord.Product_Group, "EXP", StringComparison.CurrentCultureIgnoreCase) AndAlso
             ProductRecord.Dutiable AndAlso
          String.Equals(WaybillRecord.Rcpt_Country, "JO", StringComparison.CurrentCultureIgnoreCase)
    End Function


End Class
Public Class GstRuleProcessor_AU : Implements IGstRuleProcessor

    Public Function DoesRuleApply(WaybillRecord As WaybillRecord, ProductRecord As ProductRecord) As Boolean Implements IGstRuleProcessor.DoesRuleApply
        Return _
            String.Equals(WaybillRecord.Product_Group, "EXP", StringComparison.CurrentCultureIgnoreCase) AndAlso
            ProductRecord.Dutiable AndAlso
         String.Equals(WaybillRecord.Rcpt_Country, "AU", StringComparison.CurrentCultureIgnoreCase)
    End Function

End Class
End Namespace
