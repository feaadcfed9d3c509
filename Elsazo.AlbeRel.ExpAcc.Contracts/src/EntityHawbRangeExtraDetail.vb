''' <summary>
''' Describes a waybill number range for one combination of entity, product group, category, media
''' type and payment method. FromWaybill and ToWaybill bound the range and CurrentWaybill tracks
''' progress within it. Remaining, ReorderLevel and LastUsed are nullable and may be absent, and
''' RunningLow is a plain integer that defaults to zero.
''' </summary>
Public Class EntityHawbRangeExtraDetail
    Public Property ID As Integer
    Public Property Entity As String
    Public Property ProductGroup As String
    Public Property Category As String
    Public Property MediaType As String
    Public Property PaymentMethod As String
    Public Property Active As Boolean
    Public Property FromWaybill As Long
    Public Property ToWaybill As Long
    Public Property CurrentWaybill As Long
    Public Property Remaining As Nullable(Of Long)
    Public Property ReorderLevel As Nullable(Of Double)
    Public Property LastUsed As Nullable(Of Date)
    ''Audit Columns
    Public Property CreatedBy As String
    Public Property TS As Date
    Public Property ModifiedBy As String
    Public Property ModifiedDate As Nullable(Of Date)

    Public Property RunningLow As Integer
End Class
