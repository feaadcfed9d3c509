''' <summary>
''' Plain data holders with only auto-implemented properties and no logic, so every value is
''' whatever the caller assigns and unassigned strings stay Nothing.
''' </summary>
Public Class VHAWBCollections
    Public Property CollectionGUID As Guid
    Public Property AWBGUID As Guid
    Public Property TS As DateTime
    Public Property Waybill_No As String
    Public Property Prod_Group As String
    Public Property CollectionReference As String
End Class

Public Class ItemsVSConsol
    Public Property ID As Integer
    Public Property Number As String
    Public Property Category As String
    Public Property ConsolGuid As Guid
    ''' <summary>
    ''' Nullable so a missing piece count stays Nothing instead of reading as zero.
    ''' </summary>
    Public Property Pieces As Nullable(Of Short)
    Public Property TS As DateTime
    Public Property ItemNumber As String
    Public Property AWBOrigin As String
    Public Property ProductGroup As String
End Class

Public Class MawbAlbeRelMapping
    Public Property Origin As String
    Public Property Destination As String
    ''' <summary>
    ''' Both entity values are nullable, so either side can stay Nothing rather than 0.
    ''' </summary>
    Public Property OriginEntity As Nullable(Of Integer)
    Public Property DestEntity As Nullable(Of Integer)
    Public Property Guid As Guid
End Class

Public Class HawbsAlbeRelMapping
    Public Property AWB As String
    Public Property Destination As String
    Public Property SequenceType As String
    Public Property SRNNo As String
    Public Property GUID As Guid
    Public Property ConsolGuid As Guid
End Class

Public Class Bag
    Public Property ActualWeight() As Double
    Public Property BagID() As String
    Public Property BagsNumber() As Integer
    ''' <summary>
    ''' No relation between GUID and ConsolGUID is enforced here; any link depends on the code that
    ''' fills them.
    ''' </summary>
    Public Property ConsolGUID() As System.Guid
    Public Property GUID As Guid
    Public Property Remarks() As String
    Public Property TS() As Date
    Public Property WeightUnit() As String
    Public Property AirlineUnitID() As String
    ''' <summary>
    ''' Nullable Single, while ActualWeight is a Double that defaults to 0.
    ''' </summary>
    Public Property UnitWeight() As System.Nullable(Of Single)
    Public Property UnitType() As String

End Class

''' <summary>
''' Same three properties as VHAWBCollections, without its string fields.
''' </summary>
Public Class CollectionsVsAWB
    Public Property CollectionGUID As Guid
    Public Property AWBGUID As Guid
    Public Property TS As DateTime
End Class
