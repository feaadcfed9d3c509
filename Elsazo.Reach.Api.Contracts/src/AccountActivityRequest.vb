' Carries the data for saving one account activity across a WCF service boundary, as the request
' that IClientService.SaveAccountActivity takes. Each public property wraps a private backing
' field and is marked DataMember, so the data contract serializer reads and writes the properties
' and the fields never appear on the wire.
Imports System.Runtime.Serialization

''' <summary>
''' DataContract and DataMember have no Name or Order here, so wire names are the class and property
''' names and members go out in alphabetical order; renaming a property breaks payloads from
''' existing clients.
''' </summary>
<DataContract()> _
Public Class AccountActivityRequest
    Implements IExtensibleDataObject

    ''' <summary>
    ''' Through IExtensibleDataObject the serializer keeps incoming elements it does not recognise
    ''' in this object and writes them back out when the instance is serialized again, so a round
    ''' trip does not drop them.
    ''' </summary>
    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return _ExtensibleDataObject
        End Get
        Set(ByVal value As System.Runtime.Serialization.ExtensionDataObject)
            _ExtensibleDataObject = value
        End Set
    End Property
    Private _ExtensibleDataObject As ExtensionDataObject

    ''' <summary>
    ''' When an integer element such as this one is missing from the incoming message, the value is
    ''' 0, because the serializer leaves unset fields at their defaults.
    ''' </summary>
    <DataMember()> Public Property AccountActivityID() As Integer
        Get
            Return Me._AccountActivityID
        End Get
        Set(ByVal value As Integer)
            Me._AccountActivityID = value
        End Set
    End Property
    Private _AccountActivityID As Integer

    <DataMember()> Public Property AccountNumber() As String
        Get
            Return Me._AccountNumber
        End Get
        Set(ByVal value As String)
            Me._AccountNumber = value
        End Set
    End Property
    Private _AccountNumber As String

    <DataMember()> Public Property Entity() As String
        Get
            Return Me._Entity
        End Get
        Set(ByVal value As String)
            Me._Entity = value
        End Set
    End Property
    Private _Entity As String

    <DataMember()> Public Property AccountID() As Integer
        Get
            Return Me._AccountID
        End Get
        Set(ByVal value As Integer)
            Me._AccountID = value
        End Set
    End Property
    Private _AccountID As Integer

    <DataMember()> Public Property SourceCode() As String
        Get
            Return Me._SourceCode
        End Get
        Set(ByVal value As String)
            Me._SourceCode = value
        End Set
    End Property
    Private _SourceCode As String

    <DataMember()> Public Property ActionCode() As String
        Get
            Return Me._ActionCode
        End Get
        Set(ByVal value As String)
            Me._ActionCode = value
        End Set
    End Property
    Private _ActionCode As String

    <DataMember()> Public Property SourceReference() As String
        Get
            Return Me._SourceReference
        End Get
        Set(ByVal value As String)
            Me._SourceReference = value
        End Set
    End Property
    Private _SourceReference As String

    <DataMember()> Public Property Description() As String
        Get
            Return Me._Description
        End Get
        Set(ByVal value As String)
            Me._Description = value
        End Set
    End Property
    Private _Description As String

    ''' <summary>
    ''' Holds a byte array for each string key and is Nothing when the message has no attachments,
    ''' so readers must check it before enumerating. The byte arrays travel as base64 text.
    ''' </summary>
    <DataMember()> Public Property Attachments() As Dictionary(Of String, Byte())
        Get
            Return Me._Attachments
        End Get
        Set(ByVal value As Dictionary(Of String, Byte()))
            Me._Attachments = value
        End Set
    End Property
    Private _Attachments As Dictionary(Of String, Byte())

    <DataMember()> Public Property Comments() As String
        Get
            Return Me._Comments
        End Get
        Set(ByVal value As String)
            Me._Comments = value
        End Set
    End Property
    Private _Comments As String

    <DataMember()> Public Property ActionBy() As String
        Get
            Return Me._ActionBy
        End Get
        Set(ByVal value As String)
            Me._ActionBy = value
        End Set
    End Property
    Private _ActionBy As String

End Class
