' Plain data holder for per-entity dispatch settings: the default branch, dispatcher choices,
' collection interval and location, customer lookup field, default currency and units, timing
' values, notification email and display flags.
Imports Elsazo.Core.Base


Public Class EntityLocalSettingsRecord

    Public Property ID As Integer
    Public Property EntityID As Integer
    Public Property Entity As String
    Public Property DefaultBranch As Integer?
    Public Property Dispatcher As Integer
    Public Property ScheduledCollectionInterval As Byte
    Public Property CollectionLocation As String
    Public Property CustomerLookupField As String
    Public Property DefaultCurrency As String
    Public Property DefaultWeightUnit As String
    Public Property DefaultDimensionUnit As String
    ''' <summary>
    ''' The unit of these timing values is not fixed by this class.
    ''' </summary>
    Public Property AssignTime As Integer
    Public Property RelayTime As Integer
    Public Property CollectionTime As Integer
    Public Property Request2CollectionTime As Integer
    Public Property Ready2CollectionTime As Integer
    Public Property NotifyEmail As String
    Public Property CourierListContent As Int16
    Public Property ShowDispatchButtons As Boolean
    Public Property UseDefaultDispatcher As Boolean
    Public Property VehicleRequired As Boolean
    ''' <summary>
    ''' The FRT_ settings are nullable, so each may be unset, while their non-FRT counterparts are
    ''' value types and always hold a value.
    ''' </summary>
    Public Property FRT_CourierListContent As Int16?
    Public Property FRT_UseDefaultDispatcher As Boolean?
    Public Property FRT_Dispatcher As Integer?
    Public Property QuadetroComDispatcher As Integer
    Public Property PendingDetailsDispatcher As Integer
End Class
