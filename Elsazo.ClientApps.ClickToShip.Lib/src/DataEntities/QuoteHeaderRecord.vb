' Represents a quote header: a reference, an entry time, an account, origin and destination
' address parts, a product group, comments, services, and cash-on-delivery and insurance amounts
' with their currencies. Every property wraps a private field with no logic and carries a
' ColumnInfo attribute whose string is identical to the property name. Nothing checks that values
' belong together: an amount can be set without its currency, each address part is independent,
' and strings stay Nothing until assigned.
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities

    <TableInfo("QuotesHeader", "ID", True)>
    Public Class QuoteHeaderRecord

        Private _ID As Integer
        Private _Reference As String
        ''' <summary>
        ''' DateTime is a value type, so a record that never had EntryDateTime set reports
        ''' DateTime.MinValue rather than Nothing; test for that value if "not entered" must be told
        ''' apart. The value's Kind (local, UTC or unspecified) is kept as given, not normalised.
        ''' </summary>
        Private _EntryDateTime As DateTime
        Private _AccountNumber As String
        ''' <summary>
        ''' Each address part is its own string, so a country can be set while city, post code and
        ''' state stay Nothing; the record requires none of them.
        ''' </summary>
        Private _OriginCountry As String
        Private _OriginCity As String
        Private _OriginPostCode As String
        Private _OriginState As String
        Private _DestinationCountry As String
        Private _DestinationCity As String
        Private _DestinationPostCode As String
        Private _DestinationState As String
        Private _ProductGroup As String
        Private _Comments As String
        ''' <summary>
        ''' Services is one string. If it holds several entries, the class keeps them whole and
        ''' leaves the separator and parsing to its users.
        ''' </summary>
        Private _Services As String
        ''' <summary>
        ''' COD and insurance amounts are Single, so money values round to about seven significant
        ''' digits. For example, 12345.67 is held as 12345.669921875, because at that size
        ''' neighbouring Single values are 1/1024 apart.
        ''' </summary>
        Private _CODAmount As Single
        ''' <summary>
        ''' Currency codes are free text, independent of the amounts; a zero amount with a currency,
        ''' or an amount with no currency, is stored exactly as given.
        ''' </summary>
        Private _CODCurrency As String
        Private _InsuranceAmount As Single
        Private _InsuranceCurrency As String

        <ColumnInfo("ID")>
        Public Property ID() As Integer
            Get
                Return _ID
            End Get
            Set(value As Integer)
                _ID = value
            End Set
        End Property

        <ColumnInfo("Reference")>
        Public Property Reference() As String
            Get
                Return _Reference
            End Get
            Set(value As String)
                _Reference = value
            End Set
        End Property

        <ColumnInfo("EntryDateTime")>
        Public Property EntryDateTime() As DateTime
            Get
                Return _EntryDateTime
            End Get
            Set(value As DateTime)
                _EntryDateTime = value
            End Set
        End Property

        <ColumnInfo("AccountNumber")>
        Public Property AccountNumber() As String
            Get
                Return _AccountNumber
            End Get
            Set(value As String)
                _AccountNumber = value
            End Set
        End Property

        <ColumnInfo("OriginCountry")>
        Public Property OriginCountry() As String
            Get
                Return _OriginCountry
            End Get
            Set(value As String)
                _OriginCountry = value
            End Set
        End Property

        <ColumnInfo("OriginCity")>
        Public Property OriginCity() As String
            Get
                Return _OriginCity
            End Get
            Set(value As String)
                _OriginCity = value
            End Set
        End Property

        <ColumnInfo("OriginPostCode")>
        Public Property OriginPostCode() As String
            Get
                Return _OriginPostCode
            End Get
            Set(value As String)
                _OriginPostCode = value
            End Set
        End Property

        <ColumnInfo("OriginState")>
        Public Property OriginState() As String
            Get
                Return _OriginState
            End Get
            Set(value As String)
                _OriginState = value
            End Set
        End Property

        <ColumnInfo("DestinationCountry")>
        Public Property DestinationCountry() As String
            Get
                Return _DestinationCountry
            End Get
            Set(value As String)
                _DestinationCountry = value
            End Set
        End Property

        <ColumnInfo("DestinationCity")>
        Public Property DestinationCity() As String
            Get
                Return _DestinationCity
            End Get
            Set(value As String)
                _DestinationCity = value
            End Set
        End Property

        <ColumnInfo("DestinationPostCode")>
        Public Property DestinationPostCode() As String
            Get
                Return _DestinationPostCode
            End Get
            Set(value As String)
                _DestinationPostCode = value
            End Set
        End Property

        <ColumnInfo("DestinationState")>
        Public Property DestinationState() As String
            Get
                Return _DestinationState
            End Get
            Set(value As String)
                _DestinationState = value
            End Set
        End Property

        <ColumnInfo("ProductGroup")>
        Public Property ProductGroup() As String
            Get
                Return _ProductGroup
            End Get
            Set(value As String)
                _ProductGroup = value
            End Set
        End Property

        <ColumnInfo("Comments")>
        Public Property Comments() As String
            Get
                Return _Comments
            End Get
            Set(value As String)
                _Comments = value
            End Set
        End Property

        <ColumnInfo("Services")>
        Public Property Services() As String
            Get
                Return _Services
            End Get
            Set(value As String)
                _Services = value
            End Set
        End Property

        <ColumnInfo("CODAmount")>
        Public Property CODAmount() As Single
            Get
                Return _CODAmount
            End Get
            Set(value As Single)
                _CODAmount = value
            End Set
        End Property

        <ColumnInfo("CODCurrency")>
        Public Property CODCurrency() As String
            Get
                Return _CODCurrency
            End Get
            Set(value As String)
                _CODCurrency = value
            End Set
        End Property

        <ColumnInfo("InsuranceAmount")>
        Public Property InsuranceAmount() As Single
            Get
                Return _InsuranceAmount
            End Get
            Set(value As Single)
                _InsuranceAmount = value
            End Set
        End Property

        <ColumnInfo("InsuranceCurrency")>
        Public Property InsuranceCurrency() As String
            Get
                Return _InsuranceCurrency
            End Get
            Set(value As String)
                _InsuranceCurrency = value
            End Set
        End Property

    End Class

End Namespace
