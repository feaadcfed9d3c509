' Defines three serializable data contracts that carry customer history entries, customer address
' and phone details, and per-account extended parameters across the API boundary. Each class is a
' plain property bag in which every public property is backed by a private field and marked
' DataMember, so DataContractSerializer reads and writes exactly those properties. No class holds
' logic, validation or shared state, and no property depends on another being set first. No
' DataMember sets Name or Order, so element names equal the property names and members are written
' in alphabetical order.
Imports System.Runtime.Serialization

''' <summary>
''' DataContract makes serialization opt-in, so a property added later without DataMember is left
''' out of every message.
''' </summary>
<DataContract()>
Public Class CustomerHistory
    ''' <summary>
    ''' Integer and Date fields are value types: when a message omits them they keep 0 or
    ''' Date.MinValue, so "not sent" cannot be told from a real zero or minimum date.
    ''' </summary>
    Private _ID As Integer
    <DataMember()>
    Public Property ID() As Integer
        Get
            Return _ID
        End Get
        Set(ByVal value As Integer)
            _ID = value
        End Set
    End Property

    ''' <summary>
    ''' Comment1 and Comment2 are independent strings with no length or content checks, and they
    ''' stay Nothing when a message omits them, so readers must handle null.
    ''' </summary>
    Private _Comment1 As String
    <DataMember()>
    Public Property Comment1() As String
        Get
            Return _Comment1
        End Get
        Set(ByVal value As String)
            _Comment1 = value
        End Set
    End Property

    Private _Comment2 As String
    <DataMember()>
    Public Property Comment2() As String
        Get
            Return _Comment2
        End Get
        Set(ByVal value As String)
            _Comment2 = value
        End Set
    End Property

    Private _CreatedBy As String
    <DataMember()>
    Public Property CreatedBy() As String
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As String)
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' ActionDate and TS are both plain Dates with no rule tying them together; nothing here orders
    ''' one before the other.
    ''' </summary>
    Private _ActionDate As Date
    <DataMember()>
    Public Property ActionDate() As Date
        Get
            Return _ActionDate
        End Get
        Set(ByVal value As Date)
            _ActionDate = value
        End Set
    End Property

    Private _TS As Date
    <DataMember()>
    Public Property TS() As Date
        Get
            Return _TS
        End Get
        Set(ByVal value As Date)
            _TS = value
        End Set
    End Property
End Class

''' <summary>
''' One contract carries both phone fields and postal fields, so a single instance can describe a
''' phone entry, an address entry or both at once.
''' </summary>
<DataContract()>
Public Class CustomerAddress

    Private _AddressID As Integer
    <DataMember()>
    Public Property AddressID As Integer
        Get
            Return _AddressID
        End Get
        Set(value As Integer)
            _AddressID = value
        End Set
    End Property

    Private _ContactID As Integer
    <DataMember()>
    Public Property ContactID As Integer
        Get
            Return _ContactID
        End Get
        Set(value As Integer)
            _ContactID = value
        End Set
    End Property

    ''' <summary>
    ''' PrimaryPhone defaults to False when omitted, so a missing flag reads the same as an explicit
    ''' "not primary".
    ''' </summary>
    Private _PrimaryPhone As Boolean
    <DataMember()>
    Public Property PrimaryPhone As Boolean
        Get
            Return _PrimaryPhone
        End Get
        Set(value As Boolean)
            _PrimaryPhone = value
        End Set
    End Property

    Private _PhoneType As String
    <DataMember()>
    Public Property PhoneType As String
        Get
            Return _PhoneType
        End Get
        Set(value As String)
            _PhoneType = value
        End Set
    End Property

    ''' <summary>
    ''' PhoneNumber is held as a Long, so only its numeric value travels: a number sent as 0123 is
    ''' stored and serialized as 123, and no separators or plus sign can be kept.
    ''' </summary>
    Private _PhoneNumber As Long
    <DataMember()>
    Public Property PhoneNumber As Long
        Get
            Return _PhoneNumber
        End Get
        Set(value As Long)
            _PhoneNumber = value
        End Set
    End Property

    ''' <summary>
    ''' Extension is text, kept apart from the numeric PhoneNumber, so it can hold characters or
    ''' leading zeros that PhoneNumber cannot.
    ''' </summary>
    Private _Extension As String
    <DataMember()>
    Public Property Extension As String
        Get
            Return _Extension
        End Get
        Set(value As String)
            _Extension = value
        End Set
    End Property

    Private _AMSAddressID As Integer
    ''' <summary>
    ''' DataMember written without parentheses is the same attribute as DataMember(), so both forms
    ''' in this class serialize identically.
    ''' </summary>
    <DataMember>
    Public Property AMSAddressID As Integer
        Get
            Return _AMSAddressID
        End Get
        Set(value As Integer)
            _AMSAddressID = value
        End Set
    End Property

    Private _Country As String
    <DataMember>
    Public Property Country As String
        Get
            Return _Country
        End Get
        Set(value As String)
            _Country = value
        End Set
    End Property

    Private _POBox As String
    <DataMember>
    Public Property POBox As String
        Get
            Return _POBox
        End Get
        Set(value As String)
            _POBox = value
        End Set
    End Property

    ''' <summary>
    ''' Street, building, floor, area, ZIP and apartment parts are all free strings with no parsing,
    ''' so values such as leading zeros or letters pass through unchanged.
    ''' </summary>
    Private _Street As String
    <DataMember>
    Public Property Street As String
        Get
            Return _Street
        End Get
        Set(value As String)
            _Street = value
        End Set
    End Property

    Private _BuildingName As String
    <DataMember>
    Public Property BuildingName As String
        Get
            Return _BuildingName
        End Get
        Set(value As String)
            _BuildingName = value
        End Set
    End Property

    Private _Neighborhood As String
    <DataMember>
    Public Property Neighborhood As String
        Get
            Return _Neighborhood
        End Get
        Set(value As String)
            _Neighborhood = value
        End Set
    End Property

    Private _BuildingNo As String
    <DataMember>
    Public Property BuildingNo As String
        Get
            Return _BuildingNo
        End Get
        Set(value As String)
            _BuildingNo = value
        End Set
    End Property

    Private _Area As String
    <DataMember>
    Public Property Area As String
        Get
            Return _Area
        End Get
        Set(value As String)
            _Area = value
        End Set
    End Property

    Private _Floor As String
    <DataMember>
    Public Property Floor As String
        Get
            Return _Floor
        End Get
        Set(value As String)
            _Floor = value
        End Set
    End Property

    Private _ZIPCode As String
    <DataMember>
    Public Property ZIPCode As String
        Get
            Return _ZIPCode
        End Get
        Set(value As String)
            _ZIPCode = value
        End Set
    End Property

    Private _ApartmentNo As String
    <DataMember>
    Public Property ApartmentNo As String
        Get
            Return _ApartmentNo
        End Get
        Set(value As String)
            _ApartmentNo = value
        End Set
    End Property

    Private _City As String
    <DataMember>
    Public Property City As String
        Get
            Return _City
        End Get
        Set(value As String)
            _City = value
        End Set
    End Property

    Private _Description As String
    <DataMember>
    Public Property Description As String
        Get
            Return _Description
        End Get
        Set(value As String)
            _Description = value
        End Set
    End Property

    Private _State As String
    <DataMember>
    Public Property State As String
        Get
            Return _State
        End Get
        Set(value As String)
            _State = value
        End Set
    End Property

    Private _UserID As String
    <DataMember>
    Public Property UserID As String
        Get
            Return _UserID
        End Get
        Set(value As String)
            _UserID = value
        End Set
    End Property

    Private _UserEntity As String
    <DataMember>
    Public Property UserEntity As String
        Get
            Return _UserEntity
        End Get
        Set(value As String)
            _UserEntity = value
        End Set
    End Property

    ''' <summary>
    ''' ReflectToAMS defaults to False when a message leaves it out.
    ''' </summary>
    Private _ReflectToAMS As Boolean
    <DataMember()>
    Public Property ReflectToAMS As Boolean
        Get
            Return _ReflectToAMS
        End Get
        Set(value As Boolean)
            _ReflectToAMS = value
        End Set
    End Property

    ''' <summary>
    ''' AddressType is a bare Integer with no enumeration or range check here, so any value,
    ''' including 0 when omitted, is accepted.
    ''' </summary>
    Private _AddressType As Integer
    <DataMember>
    Public Property AddressType As Integer
        Get
            Return _AddressType
        End Get
        Set(Value As Integer)
            _AddressType = Value
        End Set
    End Property

    ''' <summary>
    ''' The coordinates are strings, so nothing checks that they are numeric or that both X and Y
    ''' are present together.
    ''' </summary>
    Private _XCoordinates As String
    <DataMember>
    Public Property XCoordinates As String
        Get
            Return _XCoordinates
        End Get
        Set(value As String)
            _XCoordinates = value
        End Set
    End Property

    Private _YCoordinates As String
    <DataMember>
    Public Property YCoordinates As String
        Get
            Return _YCoordinates
        End Get
        Set(value As String)
            _YCoordinates = value
        End Set
    End Property
End Class

''' <summary>
''' Each instance holds one named value for one account, so an account's full set of extended
''' parameters travels as a collection of these objects, linked through AccountID.
''' </summary>
<DataContract()>
Public Class AccountExtendedParameters
    Private _AccountExtendedParameterID As Integer
    <DataMember()>
    Public Property AccountExtendedParameterID As Integer
        Get
            Return _AccountExtendedParameterID
        End Get
        Set(value As Integer)
            _AccountExtendedParameterID = value
        End Set
    End Property

    Private _AccountID As Integer
    <DataMember()>
    Public Property AccountID As Integer
        Get
            Return _AccountID
        End Get
        Set(value As Integer)
            _AccountID = value
        End Set
    End Property

    ''' <summary>
    ''' PropertyName has no uniqueness rule here, so two entries for one account may share a name
    ''' unless the code that stores them prevents it.
    ''' </summary>
    Private _PropertyName As String
    <DataMember()>
    Public Property PropertyName As String
        Get
            Return _PropertyName
        End Get
        Set(value As String)
            _PropertyName = value
        End Set
    End Property

    ''' <summary>
    ''' PropertyValue is always text whatever the parameter means, so callers convert it to numbers,
    ''' dates or flags themselves.
    ''' </summary>
    Private _PropertyValue As String
    <DataMember()>
    Public Property PropertyValue As String
        Get
            Return _PropertyValue
        End Get
        Set(value As String)
            _PropertyValue = value
        End Set
    End Property

    ''' <summary>
    ''' Sequence is only carried, never applied: it does not change the order in which the
    ''' serializer writes members or in which a list of these objects arrives.
    ''' </summary>
    Private _Sequence As Integer
    <DataMember()>
    Public Property Sequence As Integer
        Get
            Return _Sequence
        End Get
        Set(value As Integer)
            _Sequence = value
        End Set
    End Property

    ''' <summary>
    ''' Deleted is an ordinary serialized flag that defaults to False, and nothing in this class
    ''' removes or hides an entry marked with it.
    ''' </summary>
    Private _Deleted As Boolean
    <DataMember()>
    Public Property Deleted As Boolean
        Get
            Return _Deleted
        End Get
        Set(value As Boolean)
            _Deleted = value
        End Set
    End Property

End Class
