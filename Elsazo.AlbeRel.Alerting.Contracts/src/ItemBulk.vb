' Flat data record for one item, holding measures, weights, rates and charges alongside packing,
' customs, seal and reference text. Most numeric fields are nullable, so an absent value stays
' Nothing rather than zero. CustomsValue, ItemID and Created_Date are not nullable, so when unset
' they default to zero or DateTime.MinValue.
Imports System.ServiceModel
Imports System

Public Class ItemBulk 
    Property BasicCharge As Double?
    Property BasicWeight As Double?
    Property ChargeCBM As Decimal?
    Property CommodityNo As String
    Property ContainerNumber As String
    Property CostRate As Double?
    Property CountryOfOrigin As String
    Property Created_By As String
    Property Created_Date As DateTime
    Property CustomsValue As Decimal
    Property Description As String
    Property Dimensions As Double?
    Property Err_Description As String
    Property FlashPointTemperature As Decimal?
    Property GoodsDescription As String
    Property Guid As Guid?
    Property ItemID As Integer
    Property ItemNumber As String
    Property MarksAndNumbers As String
    Property MinCBM As Decimal?
    Property Mod_By As String
    ''' <summary>
    ''' Mod_Date is nullable, unlike Created_Date, so an item never modified can carry Nothing here.
    ''' </summary>
    Property Mod_Date As DateTime?
    Property NoOfUnits As Integer?
    Property Packing As String
    Property Packing2 As String
    Property Pieces As Integer?
    Property Pieces2 As Integer?
    Property Rate As Double?
    Property RateClass As Integer?
    Property RateUnit As String
    Property Reference As String
    Property Reference1 As String
    Property Reference2 As String
    Property Reference3 As String
    Property Reference4 As String
    Property Reference5 As String
    Property SealNumber As String
    ''' <summary>
    ''' Nullable Boolean gives three states: True, False, or Nothing when unknown.
    ''' </summary>
    Property SOC As Boolean?
    Property TemperatureUnit As String
    Property VolumeCBM As Decimal?
    Property VolumeWeight As Decimal?
    Property Wgt_Chargeable As Double?
    Property Wgt_Gross As Double?
End Class
