' Lead carries contact, segment and source details, a list of LeadProduct entries and named binary
' attachments for one lead submission. Lead and LeadProduct both implement IExtensibleDataObject.
' That gives the serializer an ExtensionData slot where it keeps members it does not recognise, so
' they can be written back out.
Imports System.Runtime.Serialization

<DataContract()>
Public Class Lead
    Implements IExtensibleDataObject

    ''' <summary>
    ''' Backing store for ExtensionData, filled by the serializer rather than by callers.
    ''' </summary>
    Private _ExtensibleDataObject As ExtensionDataObject

    <DataMember()>
    Public Property Entity As String
    <DataMember()>
    Public Property LeadName As String
    <DataMember()>
    Public Property LeadSourceID As Integer
    <DataMember()>
    Public Property ContactFirstName As String
    <DataMember()>
    Public Property ContactLastName As String
    <DataMember()>
    Public Property ContactTitle As String
    <DataMember()>
    Public Property ContactEmail As String
    <DataMember()>
    Public Property PhoneNumber As String
    <DataMember()>
    Public Property MobileNumber As String
    <DataMember()>
    Public Property CountryCode As String
    <DataMember()>
    Public Property Website As String
    <DataMember()>
    Public Property Notes As String
    <DataMember()>
    Public Property Segment As String
    <DataMember()>
    Public Property SubSegment As String
    <DataMember()>
    Public Property CreatedBy As String
    <DataMember()>
    Public Property LeadProducts As List(Of LeadProduct)
    ''' <summary>
    ''' Each key maps to the raw bytes of one attachment, so the content travels inside the message
    ''' itself.
    ''' </summary>
    <DataMember()>
    Public Property Attachments As Dictionary(Of String, Byte())
    <DataMember()>
    Public Property SourceReference As String

    Public Property ExtensionData As ExtensionDataObject Implements IExtensibleDataObject.ExtensionData
        Get
            Return _ExtensibleDataObject
        End Get
        Set(value As ExtensionDataObject)
            _ExtensibleDataObject = value
        End Set
    End Property
End Class

Public Class LeadProduct
    Implements IExtensibleDataObject

    Private _EstimatedRevenueUSD As Decimal

    <DataMember()>
    Public Property Product As String
    <DataMember()>
    Public Property PaymentType As String
    <DataMember()>
    Public Property EstimatedRevenueUSD As Decimal
        Set(value As Decimal)
            ' Only the absolute value is stored. A negative input such as -250.5 is kept as 250.5,
            ' so the getter never returns a negative amount.
            _EstimatedRevenueUSD = Math.Abs(value)
        End Set
        Get
            Return _EstimatedRevenueUSD
        End Get
    End Property

    ''' <summary>
    ''' Auto-implemented here, while Lead uses an explicit backing field; both expose the same
    ''' ExtensionData slot.
    ''' </summary>
    Public Property ExtensionData As ExtensionDataObject Implements IExtensibleDataObject.ExtensionData

End Class
