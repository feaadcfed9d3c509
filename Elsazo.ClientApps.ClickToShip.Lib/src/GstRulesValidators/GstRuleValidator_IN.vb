' Checks a waybill's invoice number, invoice date and tax fields, collecting every failed rule as
' an error code instead of stopping at the first, so an empty list means the record passed.
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Z.ExtensionMethods

Namespace GstRulesValidators
    Public Class GstRuleValidator_IN
        Implements IGstRuleValidator
        Public Function Validate(ByVal WaybillRecord As WaybillRecord) As List(Of ErrorCode) Implements IGstRuleValidator.Validate
            Dim laeCodes As List(Of ErrorCode) = New List(Of ErrorCode)
            If WaybillRecord.InvoiceNumber.IsEmpty Then
                laeCodes.Add(New ErrorCode("InvoiceNumberIsRequired"))
            End If
            If WaybillRecord.InvoiceDate.IsEmpty Then
                laeCodes.Add(New ErrorCode("InvoiceDateIsRequired"))
            Else
                Dim loDate As Date = Date.Now
                ' TryParse follows the current culture's date formats; the parsed value is
                ' discarded, since only parseability matters.
                If Not Date.TryParse(WaybillRecord.InvoiceDate, loDate) Then
                    laeCodes.Add(New ErrorCode("InvoiceDateInvalidFormat"))
                End If
            End If
            ' The amount is checked only when TaxPaid is set: 0 fails, 0.01 passes.
            If WaybillRecord.TaxPaid AndAlso WaybillRecord.TaxAmount <= 0 Then
                laeCodes.Add(New ErrorCode("TaxAmountShouldBeGreaterThanZero"))
            End If
            Return laeCodes
        End Function
    End Class
End Namespace
