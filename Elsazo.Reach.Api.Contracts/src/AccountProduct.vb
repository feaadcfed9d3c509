''' <summary>
''' Describes one product as offered on an account: its name, availability, payment type and an
''' estimated monthly revenue in USD, plus audit fields. Each value sits in a private field that its
''' property returns and replaces as-is, without validation.
''' </summary>
Public Class AccountProduct

#Region " Declarations "

    Private _accountProductID As Integer
    Private _product As String
    Private _available As Boolean
    Private _paymentType As String
    ''' <summary>
    ''' The field is spelled _estimetedMonthlyRevUSD while its property is EstimatedMonthlyRevUSD.
    ''' The field is private, so callers only ever see the property name.
    ''' </summary>
    Private _estimetedMonthlyRevUSD As Decimal
    ''' <summary>
    ''' Date is the same type as DateTime in Visual Basic. Because it is non-nullable, it holds
    ''' DateTime.MinValue until set.
    ''' </summary>
    Private _modifiedDate As Date
    Private _modifiedBy As String
    Private _createdBy As String
    Private _ts As DateTime

#End Region
#Region " Properties "

    Public Property AccountProductID() As Integer
        Get
            Return _accountProductID
        End Get
        Set(ByVal Value As Integer)
            _accountProductID = value
        End Set
    End Property

    Public Property Product() As String
        Get
            Return _product
        End Get
        Set(ByVal Value As String)
            _product = value
        End Set
    End Property

    Public Property Available() As Boolean
        Get
            Return _available
        End Get
        Set(ByVal Value As Boolean)
            _available = value
        End Set
    End Property

    Public Property PaymentType() As String
        Get
            Return _paymentType
        End Get
        Set(ByVal Value As String)
            _paymentType = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal stores base-ten amounts exactly, so a value such as 0.10 round-trips without binary
    ''' floating-point error. Negative amounts are not rejected.
    ''' </summary>
    Public Property EstimatedMonthlyRevUSD() As Decimal
        Get
            Return _estimetedMonthlyRevUSD
        End Get
        Set(ByVal Value As Decimal)
            _estimetedMonthlyRevUSD = value
        End Set
    End Property

    Public Property ModifiedDate() As Date
        Get
            Return _modifiedDate
        End Get
        Set(ByVal Value As Date)
            _modifiedDate = value
        End Set
    End Property

    Public Property ModifiedBy() As String
        Get
            Return _modifiedBy
        End Get
        Set(ByVal Value As String)
            _modifiedBy = value
        End Set
    End Property

    Public Property CreatedBy() As String
        Get
            Return _createdBy
        End Get
        Set(ByVal Value As String)
            _createdBy = value
        End Set
    End Property

    Public Property TS() As DateTime
        Get
            Return _ts
        End Get
        Set(ByVal Value As DateTime)
            _ts = value
        End Set
    End Property

#End Region

End Class
