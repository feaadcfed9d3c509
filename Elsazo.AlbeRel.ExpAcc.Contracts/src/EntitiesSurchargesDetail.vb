''' <summary>
''' Carries one surcharge detail record as plain auto-properties with no logic or validation.
''' SurchargeID, SurchargeType, OperatorField and Value are nullable, so they can be Nothing.
''' MinimumAmount, Weight and the dates instead fall back to zero or Date.MinValue when unset.
''' StartDate and EndDate are never checked against each other.
''' </summary>
Public Class EntitiesSurchargesDetail
    Public Property ID As Integer
    Public Property SurchargeID As Integer?
    Public Property SurchargeType As Integer?
    Public Property StartDate As Date
    Public Property EndDate As Date
    Public Property Active As Boolean
    Public Property OperatorField As Integer?
    Public Property Currency As String
    Public Property CountryCode As String
    Public Property Service As String
    Public Property PercentageOf As String
    Public Property Value As Single?
    Public Property MinimumAmount As Single
    Public Property Weight As Single
    Public Property ApplyOver As String
    Public Property ApplyOverValue As Single
    Public Property PercentageApplyOver As Single
    Public Property ApplyFunction As String
    Public Property CreatedBy As String
    Public Property ModifiedBy As String
    Public Property ModifiedDate As Date
    Public Property TS As Date
    Public Property AddChargeCode As String
End Class
