
''' <summary>
''' Summarizes activity for one sub-product within a product group. It holds first and last invoice
''' dates, an earlier interval's last invoice date, ETLCreated and ETLModified stamps, an optional
''' customer, and product naming. Every property passes its private field through unchanged. All
''' five dates and CustomerID are nullable, so missing values stay Nothing, whereas SubProductID and
''' ProductGroupID fall back to 0.
''' </summary>
Public Class AccountProductionActivity

#Region " Fields "

    Private _subProductID As Integer
    Private _productGroupID As Integer
    Private _firstInvoiceDate  As DateTime?
    Private _lastInvoiceDate As DateTime?
    Private _preIntervalLastInvoiceDate As DateTime?
    Private _eTLCreated As DateTime?
    Private _eTLModified As DateTime?
    Private _customerID As Integer?
    Private _subProductName As String
    Private _productCode As String
    Private _productName As String
    
#End Region

#Region " Constructor "

    ''' <summary>
    ''' The constructor leaves every field at its default, so after New() FirstInvoiceDate.HasValue
    ''' is False and SubProductID is 0. Declaring it explicitly keeps a public parameterless
    ''' constructor available even if another constructor is added.
    ''' </summary>
    Public Sub New()
       
    End Sub

#End Region

#Region " Properties "

    Public Property SubProductID() As Integer
        Get
            Return _subProductID
        End Get
        Set(ByVal value As Integer)
            _subProductID = value
        End Set
    End Property

    Public Property ProductGroupID() As Integer
        Get
            Return _productGroupID
        End Get
        Set(ByVal value As Integer)
            _productGroupID = value
        End Set
    End Property

    ''' <summary>
    ''' FirstInvoiceDate and LastInvoiceDate are never compared, so nothing stops the first date
    ''' from being later than the last.
    ''' </summary>
    Public Property FirstInvoiceDate() As DateTime?
        Get
            Return _firstInvoiceDate
        End Get
        Set(ByVal value As DateTime?)
            _firstInvoiceDate = value
        End Set
    End Property

    Public Property LastInvoiceDate() As DateTime?
        Get
            Return _lastInvoiceDate
        End Get
        Set(ByVal value As DateTime?)
            _lastInvoiceDate = value
        End Set
    End Property

    ''' <summary>
    ''' This date is stored separately from LastInvoiceDate, and the class does not derive either
    ''' value from the other.
    ''' </summary>
    Public Property PreIntervalLastInvoiceDate() As DateTime?
        Get
            Return _preIntervalLastInvoiceDate
        End Get
        Set(ByVal value As DateTime?)
            _preIntervalLastInvoiceDate = value
        End Set
    End Property

    Public Property ETLCreated() As DateTime?
        Get
            Return _eTLCreated
        End Get
        Set(ByVal value As DateTime?)
            _eTLCreated = value
        End Set
    End Property

    Public Property ETLModified() As DateTime?
        Get
            Return _eTLModified
        End Get
        Set(ByVal value As DateTime?)
            _eTLModified = value
        End Set
    End Property

    ''' <summary>
    ''' CustomerID is nullable, so an activity with no customer reads CustomerID.HasValue as False
    ''' instead of 0. This differs from SubProductID and ProductGroupID, where 0 cannot be told
    ''' apart from unset.
    ''' </summary>
    Public Property CustomerID() As Integer?
        Get
            Return _customerID
        End Get
        Set(ByVal value As Integer?)
            _customerID = value
        End Set
    End Property

    Public Property SubProductName() As String
        Get
            Return _subProductName
        End Get
        Set(ByVal value As String)
            _subProductName = value
        End Set
    End Property

    ''' <summary>
    ''' ProductCode and ProductName are independent strings, and nothing ties them to SubProductName
    ''' or ProductGroupID.
    ''' </summary>
    Public Property ProductCode() As String
        Get
            Return _productCode
        End Get
        Set(ByVal value As String)
            _productCode = value
        End Set
    End Property

    Public Property ProductName() As String
        Get
            Return _productName
        End Get
        Set(ByVal value As String)
            _productName = value
        End Set
    End Property

#End Region


End Class
