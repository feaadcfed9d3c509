' Holds one pickup request row: contact and address details, account number, date and time window,
' vehicle type, and a collection GUID and reference. Every property except DefaultPickup carries
' DataMember, so data contract serialization includes everything but that flag.
Imports Elsazo.ClientApps.[Lib].Framework
Imports System.Runtime.Serialization

Namespace DataEntities

<DataContract()>
<TableInfo("Pickup", "ID", True)>
Public Class PickupRecord
    <DataMember()> Public Property Cancelled As Boolean
    ''' <summary>
    ''' CollectionGUID is a System.Guid, so a record whose GUID was never set holds Guid.Empty.
    ''' </summary>
    <DataMember()> Public Property CollectionGUID As System.Guid
    <DataMember()> Public Property instructions As String
    <DataMember()> Public Property Pickup_Email As String
    <DataMember()> Public Property Pickup_Mobile As String
    <DataMember()> Public Property acct_no As String
    <DataMember()> Public Property Pickup_Company As String
    <DataMember()> Public Property Pickup_Contact As String
    <DataMember()> Public Property Pickup_Address1 As String
    <DataMember()> Public Property Pickup_Address2 As String
    <DataMember()> Public Property Pickup_Phone As String
    <DataMember()> Public Property Pickup_TelExt As String
    <DataMember()> Public Property Pickup_City As String
    <DataMember()> Public Property Pickup_Zip As String
    <DataMember()> Public Property Pickup_State As String
    <DataMember()> Public Property Pickup_Country As String
    ''' <summary>
    ''' The pickup date and the two times are kept as separate DateTime values.
    ''' </summary>
    <DataMember()> Public Property Pickup_Date As DateTime
    <DataMember()> Public Property Pickup_Area As String
    <DataMember()> Public Property Pickup_Time As DateTime
    <DataMember()> Public Property Closure_Time As DateTime
    <DataMember()> Public Property Collection_Reference As String
    <DataMember()> Public Property Ts As DateTime
    <DataMember()> Public Property Vehicle_Type As Integer
    <DataMember()> Public Property ID As Integer
    Public Property DefaultPickup As Boolean


End Class

End Namespace
