''' <summary>
''' Holds a collection record with its customer, address, scheduling, cash and audit data, exposed
''' as public fields rather than properties. PickupReadyTime and PickupLatestTime keep times as
''' text, and CollectionStatus and Type keep numeric codes in a Byte, as their inline notes on the
''' column types show. Shipments stays Nothing until a caller assigns a list.
''' </summary>
Public Class CollectionDto
    Public GUID As Guid
    Public Entity As String
    Public CollectionReference As String
    Public ScheduleID As Integer
    Public CollectionDate As DateTime
    Public CustomerName As String
    Public ContactPerson As String
    Public AddressLine As String
    Public City As String
    Public CountryCode As String
    Public TeamID As Integer
    Public PickupDate As DateTime
    Public PickupReadyTime As String      'varchar(10)
    Public PickupLatestTime As String      'varchar(10)
    Public CashAmount As Decimal
    Public CollectionStatus As Byte   'smallint
    Public CourierID As Integer
    Public ConfirmationRequired As Boolean
    Public CreatedBy As String
    Public TS As DateTime
    Public ModifiedBy As String
    Public ModifiedDate As DateTime
    Public CashLead As Boolean
    Public [Type] As Byte   'smallint
    Public ProductGroup As String
    Public Party As String

    ''' <summary>
    ''' Setea para la aplicacion todo lo relacionado a los shipments
    ''' </summary>
    Public Shipments As List(Of ShipmentRecord)
End Class
