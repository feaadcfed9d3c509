''' <summary>
''' Holds the data for one record as auto-implemented properties only, with no logic, validation or
''' computed values, so callers fill and read every field directly. Most numeric, boolean and Guid
''' fields are nullable, so an unset value stays Nothing and can be told apart from zero or False.
''' ItemID, CustomsValue and Created_Date are not nullable, so when unset they hold 0, 0 and the
''' default Date value. Weight, rate and charge fields are Double while volume, CBM and customs
''' fields are Decimal, so arithmetic mixing them needs explicit conversion.
''' </summary>
Public Class Item

    Public Property BasicCharge As Double?
    Public Property BasicWeight As Double?
    Public Property ChargeCBM As Decimal?
    Public Property CommodityNo As String
    Public Property ContainerNumber As String
    Public Property CostRate As Double?
    Public Property CountryOfOrigin As String
    Public Property Created_By As String
    Public Property Created_Date As Date

    Public Property CustomsValue As Decimal
    Public Property Description As String
    Public Property Dimensions As Double?
    Public Property Err_Description As String
    Public Property FlashPointTemperature As Decimal?
    Public Property GoodsDescription As String
    Public Property Guid As System.Guid?
    Public Property ItemID As Integer
    Public Property ItemNumber As String
    Public Property MarksAndNumbers As String
    Public Property MinCBM As Decimal?

    Public Property Mod_By As String
    Public Property Mod_Date As Date?
    Public Property NoOfUnits As Integer?
    Public Property Packing As String
    Public Property Packing2 As String
    Public Property Pieces As Integer?
    Public Property Pieces2 As Integer?
    Public Property Rate As Double?
    Public Property RateClass As Integer?
    Public Property RateUnit As String
    Public Property Reference As String
    Public Property Reference1 As String
    Public Property Reference2 As String
    Public Property Reference3 As String
    Public Property Reference4 As String
    Public Property Reference5 As String
    Public Property SealNumber As String
    Public Property SOC As Boolean?
    Public Property TemperatureUnit As String

    Public Property VolumeCBM As Decimal?
    Public Property VolumeWeight As Decimal?
    Public Property Wgt_Chargeable As Double?
    Public Property Wgt_Gross As Double?


End Class
