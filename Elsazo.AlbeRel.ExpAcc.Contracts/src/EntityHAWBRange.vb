''' <summary>
''' Describes one waybill range whose FromWaybill, ToWaybill and CurrentWaybill are Long values. The
''' class has no logic, so any ordering among these three is left to callers. ReorderLevel, LastUsed
''' and ModifiedDate are nullable, while TS is not.
''' </summary>
Public Class EntityHAWBRange
#Region "properties"
    Public Property ID As Int32
    Public Property CategoryID As Int32
    Public Property ProductGroup As String
    Public Property Entity As String
    Public Property ReorderLevel As Double?
    Public Property FromWaybill As Long
    Public Property ToWaybill As Long
    Public Property CurrentWaybill As Long
    Public Property LastUsed As Date?
    Public Property MediaTypeID As Int32
    Public Property PaymentMethodID As Int32
    Public Property Active As Boolean
    Public Property CreatedBy As String
    Public Property ModifiedBy As String
    Public Property ModifiedDate As Date?
    Public Property TS As DateTime
#End Region
End Class
