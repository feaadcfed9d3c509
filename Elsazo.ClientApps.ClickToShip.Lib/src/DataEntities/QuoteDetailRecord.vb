' Represents one quote line: a product type, a piece count, weights, a rate with its currency, and
' dimensions, plus a QuoteHeaderID value. Each property mirrors a private field one-to-one and
' carries a ColumnInfo attribute whose text matches the property name; renaming a property leaves
' that string unchanged unless the attribute is edited too. The class does no arithmetic: gross,
' volumetric and chargeable weights are stored side by side, and nothing here keeps them
' consistent.
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities

    <TableInfo("QuotesDetail", "ID", True)>
    Public Class QuoteDetailRecord

        Private _ID As Integer
        ''' <summary>
        ''' A plain Integer that is 0 until set; the class does not check that it refers to
        ''' anything.
        ''' </summary>
        Private _QuoteHeaderID As Integer
        Private _ProductType As String
        Private _Pieces As Integer
        ''' <summary>
        ''' The unit is free text held apart from the three weight values, which are bare numbers;
        ''' the class never converts between units.
        ''' </summary>
        Private _WeightUnit As String
        ''' <summary>
        ''' Weights use Single, binary floating point with about seven significant digits, so a
        ''' value like 0.1 is held as the nearest binary fraction and sums can drift slightly;
        ''' compare with a tolerance rather than exact equality.
        ''' </summary>
        Private _GrossWeightValue As Single
        Private _VolumetricWeightValue As Single
        ''' <summary>
        ''' This value is stored, not computed: setting the gross or volumetric weight does not
        ''' update it, so callers must assign it themselves.
        ''' </summary>
        Private _ChargeableWeightValue As Single
        ''' <summary>
        ''' The rate uses Decimal, unlike the weights, so a decimal rate such as 12.35 is held
        ''' exactly.
        ''' </summary>
        Private _RateValue As Decimal
        Private _RateCurrencyCode As String
        ''' <summary>
        ''' Dimensions are a single string with no enforced format; the class does not parse it into
        ''' separate lengths.
        ''' </summary>
        Private _Dimensions As String

        <ColumnInfo("ID")>
        Public Property ID() As Integer
            Get
                Return _ID
            End Get
            Set(value As Integer)
                _ID = value
            End Set
        End Property

        <ColumnInfo("QuoteHeaderID")>
        Public Property QuoteHeaderID() As Integer
            Get
                Return _QuoteHeaderID
            End Get
            Set(value As Integer)
                _QuoteHeaderID = value
            End Set
        End Property

        <ColumnInfo("ProductType")>
        Public Property ProductType() As String
            Get
                Return _ProductType
            End Get
            Set(value As String)
                _ProductType = value
            End Set
        End Property

        <ColumnInfo("Pieces")>
        Public Property Pieces() As Integer
            Get
                Return _Pieces
            End Get
            Set(value As Integer)
                _Pieces = value
            End Set
        End Property

        <ColumnInfo("WeightUnit")>
        Public Property WeightUnit() As String
            Get
                Return _WeightUnit
            End Get
            Set(value As String)
                _WeightUnit = value
            End Set
        End Property

        <ColumnInfo("GrossWeightValue")>
        Public Property GrossWeightValue() As Single
            Get
                Return _GrossWeightValue
            End Get
            Set(value As Single)
                _GrossWeightValue = value
            End Set
        End Property

        <ColumnInfo("VolumetricWeightValue")>
        Public Property VolumetricWeightValue() As Single
            Get
                Return _VolumetricWeightValue
            End Get
            Set(value As Single)
                _VolumetricWeightValue = value
            End Set
        End Property

        <ColumnInfo("ChargeableWeightValue")>
        Public Property ChargeableWeightValue() As Single
            Get
                Return _ChargeableWeightValue
            End Get
            Set(value As Single)
                _ChargeableWeightValue = value
            End Set
        End Property

        <ColumnInfo("RateValue")>
        Public Property RateValue() As Decimal
            Get
                Return _RateValue
            End Get
            Set(value As Decimal)
                _RateValue = value
            End Set
        End Property

        <ColumnInfo("RateCurrencyCode")>
        Public Property RateCurrencyCode() As String
            Get
                Return _RateCurrencyCode
            End Get
            Set(value As String)
                _RateCurrencyCode = value
            End Set
        End Property

        <ColumnInfo("Dimensions")>
        Public Property Dimensions() As String
            Get
                Return _Dimensions
            End Get
            Set(value As String)
                _Dimensions = value
            End Set
        End Property

    End Class

End Namespace
