' Carries one address and phone record for a contact as a data contract. It covers phone details,
' building and street fields, map coordinates and audit values, all written by name under the
' shared namespace constant.
Imports System.ServiceModel
Imports System.Runtime.Serialization

''' <summary>
''' Describes the structure of the ContactAddress object
''' </summary>
<DataContract(NameSpace:=Constants.NOUNS.NS_ELSAZO_REACH_8_v1_0)>
<Serializable()>
Public Class ContactAddress

    Public Sub New()

    End Sub

    <DataMember()>
    Public Property ContactAddressID As Integer

    <DataMember()>
    Public Property PrimaryPhone As Boolean

    <DataMember()>
    Public Property PhoneType As String

    ''' <summary>
    ''' PhoneNumber is a Long, so it holds digits only: a leading zero, plus sign or separator
    ''' cannot be kept in this field, while Extension stays text.
    ''' </summary>
    <DataMember()>
    Public Property PhoneNumber As Long

    <DataMember()>
    Public Property Extension As String

    ''' <summary>
    ''' Nullable, so it can carry Nothing instead of 0 when unset.
    ''' </summary>
    <DataMember()>
    Public Property AMSAddressID As Nullable(Of Integer)

    <DataMember()>
    Public Property ModifiedBy As String

    <DataMember()>
    Public Property ModifiedDate As DateTime

    <DataMember()>
    Public Property CreatedBy As String

    <DataMember()>
    Public Property TS As DateTime

    <DataMember()>
    Public Property OwnerEntity As String

    <DataMember()>
    Public Property ApartmentNumber As String

    <DataMember()>
    Public Property FloorNumber As String

    <DataMember()>
    Public Property BuildingName As String

    <DataMember()>
    Public Property Neighbourhood As String

    <DataMember()>
    Public Property Description As String

    <DataMember()>
    Public Property CreatedEntity As String

    <DataMember()>
    Public Property FaxNumber As String

    <DataMember()>
    Public Property Notes As String

    ''' <summary>
    ''' Coordinates are kept as strings and are not parsed or range-checked here.
    ''' </summary>
    <DataMember()>
    Public Property XCoordinate As String

    <DataMember()>
    Public Property YCoordinate As String

    ''' <summary>
    ''' AddressType is a plain Integer and reads as 0 when absent from the incoming data.
    ''' </summary>
    <DataMember()>
    Public Property AddressType As Integer

    <DataMember()>
    Public Property CoordinatesSource As String

    <DataMember()>
    Public Property POBox As String

    <DataMember()>
    Public Property Street As String

    <DataMember()>
    Public Property Area As String

    <DataMember()>
    Public Property City As String

    <DataMember()>
    Public Property ZipCode As String

    <DataMember()>
    Public Property State As String

    <DataMember()>
    Public Property CountryCode As String

End Class
