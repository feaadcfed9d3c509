' Serializable shapes exchanged when an address is resolved. AddressResolverData carries the
' location, routing and product fields together with a validation outcome. Its PostCodes list
' holds AddressPostCodeEntity items, which repeat much of the same location and product detail for
' each post code. AddressPrefixPostCodeSections stands apart: it holds a post code prefix as a
' number part and a string part, and normalizes both when they are assigned.
Imports System.Runtime.Serialization

Namespace BusinessEntities

    ''' <summary>
    ''' An instance of this class is used to get address
    ''' resolver information. This class is also the return type to the web method that
    ''' resolves an address.
    ''' </summary>
    <DataContract>
    Public Class AddressResolverData

        <DataMember>
        Public Country As String

        <DataMember>
        Public State As String

        <DataMember>
        Public City As String

        <DataMember>
        Public ZipCode As String

        <DataMember>
        Public EntityCode As String

        <DataMember>
        Public OriginEntityCode As String

        <DataMember>
        Public LocationCode As String

        ''' <summary>
        ''' This stays Nothing until a caller assigns a list, so check for Nothing before iterating.
        ''' </summary>
        <DataMember>
        Public PostCodes As List(Of AddressPostCodeEntity)

        <DataMember>
        Public ProductGroup As String

        <DataMember>
        Public ProductType As String

        <DataMember>
        Public ServiceType As String

        <DataMember>
        Public AdditionalServices As String

        ''' <summary>
        ''' As a Byte, the level is limited to 0 through 255.
        ''' </summary>
        <DataMember>
        Public ServiceLevel As Byte

        <DataMember>
        Public ValidationError As String

        <DataMember>
        Public ValidationStatus As AddressResolverStatus

    End Class

    <DataContract>
    Public Class AddressPrefixPostCodeSections
        Private _PrefixNumber As String
        <DataMember>
        Public Property PrefixNumber As String
            Set(value As String)
                ' Null or empty input becomes an empty string, and anything else is trimmed. For
                ' example, "  A1 " is stored as "A1", and "   " ends up as "". Once the property
                ' has been set, the getter never returns Nothing, but it does return Nothing
                ' before the first assignment.
                _PrefixNumber = If(String.IsNullOrEmpty(value), "", value.Trim())
            End Set
            Get
                Return _PrefixNumber
            End Get
        End Property
        Private _PrefixString As String
        <DataMember>
        Public Property PrefixString As String
            Set(value As String)
                ' Normalized exactly like PrefixNumber.
                _PrefixString = If(String.IsNullOrEmpty(value), "", value.Trim())
            End Set
            Get
                Return _PrefixString
            End Get
        End Property
    End Class

    <DataContract>
    Public Class AddressPostCodeEntity

        <DataMember>
        Public CountryCode As String

        <DataMember>
        Public CityName As String

        <DataMember>
        Public StateName As String

        <DataMember>
        Public LocationCode As String

        <DataMember>
        Public Entity As String

        <DataMember>
        Public OriginEntity As String

        <DataMember>
        Public ServiceLevel As Byte

        <DataMember>
        Public ProductGroup As String

        <DataMember>
        Public ProductType As String

        <DataMember>
        Public ServiceType As String

    End Class
End Namespace
