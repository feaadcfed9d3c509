' Declares data-transfer classes for JSON exchanges with a SalesForce service, plus two error
' types. Newtonsoft.Json attributes rename only some properties to camelCase keys, and the rest
' keep their property names. SalesForceResponse(Of T) wraps a typed ResultObject together with an
' error flag, a message and untyped additional data.
Imports Elsazo.Core
Imports Newtonsoft.Json
Imports System.Runtime.Serialization

Public Class SalesForceContactAddress
    <JsonProperty("zipCode")>
    Public Property ZipCode As String
    <JsonProperty("city")>
    Public Property City As String
    ''' <summary>
    ''' The properties from here to BuildingName carry no JsonProperty, so Json.NET uses their names
    ''' as written; for example, the key is "POBox".
    ''' </summary>
    Public Property Area As String
    Public Property Street As String
    Public Property POBox As String
    Public Property CoordinatesSource As String
    Public Property AddressType As Integer
    Public Property YCoordinate As String
    Public Property XCoordinate As String
    Public Property Notes As String
    Public Property FaxNumber As String
    Public Property CreatedEntity As String
    Public Property Description As String
    Public Property State As String
    Public Property Neighbourhood As String
    Public Property FloorNumber As String
    Public Property ApartmentNumber As String
    Public Property OwnerEntity As String
    Public Property TS As DateTime
    Public Property CreatedBy As String
    Public Property ModifiedDate As DateTime
    Public Property ModifiedBy As String
    ''' <summary>
    ''' Nullable, so a missing or null JSON value can deserialize as Nothing instead of zero.
    ''' </summary>
    Public Property AMSAddressID As System.Nullable(Of Integer)
    Public Property Extension As String
    ''' <summary>
    ''' Typed Long, so leading zeros or formatting characters that a string would keep are lost.
    ''' </summary>
    Public Property PhoneNumber As Long
    Public Property PhoneType As String
    Public Property PrimaryPhone As Boolean
    Public Property ContactAddressID As Integer
    Public Property BuildingName As String
    <JsonProperty("countryCode")>
    Public Property CountryCode As String
End Class

Public Class SalesForceEmployee
<JsonProperty("userID")>
Public Property UserID As String
End Class

Public Class SalesForceCustomer
<JsonProperty("customerID")>
Public Property CustomerID As Integer
<JsonProperty("customerName")>
Public Property CustomerName As String
End Class

Public Class SalesForceRequest

    ''' <summary>
    ''' Property to hold dynamic search options.
    ''' </summary>
    <JsonProperty("searchOptions")>
    Public Property SearchOptions As SearchOptions

    <DataMember>
    Public Property PageIndex As Integer
    ''' <summary>
    ''' Sets the data-contract name and order explicitly and emits the value even when it is zero;
    ''' PageIndex uses the plain DataMember defaults.
    ''' </summary>
    <DataMember(EmitDefaultValue:=True, IsRequired:=False, Name:="PageSize", Order:=2)>
    Public Property PageSize As Integer

    ''' <summary>
    ''' Initialized to an empty list, so a newly constructed request never holds Nothing here.
    ''' </summary>
    <DataMember>
    Public Property extraParameters As New List(Of KeyValuePair(Of String, String))

End Class

Public Class SalesForceResponse(Of T)

    <JsonProperty("resultMessage")>
    Public Property ResultMessage As String
    <JsonProperty("hasError")>
    Public Property HasError As Boolean

    ''' <summary>
    ''' Backing field for AdditionalData, typed Object so the payload's shape can differ from call
    ''' to call.
    ''' </summary>
    Private _AdditionalData As Object
    <JsonProperty("additionalData")>
    Public Property AdditionalData() As Object
        Get
            Return _AdditionalData
        End Get
        Set(value As Object)
            _AdditionalData = value
        End Set
    End Property

    <JsonProperty("resultObject")>
    Public Property ResultObject As T

End Class

''' <summary>
''' Carries its own ErrorCode and ErrorMessage, which are set independently of the base
''' Exception.Message.
''' </summary>
Public Class ServiceException
    Inherits Exception
    Public Property ErrorCode As String
    Public Property ErrorMessage As String
End Class

''' <summary>
''' Bracketed because Error is a reserved word in Visual Basic.
''' </summary>
Public Class [Error]
    Public Property Code As String
    Public Property Message As String
End Class
