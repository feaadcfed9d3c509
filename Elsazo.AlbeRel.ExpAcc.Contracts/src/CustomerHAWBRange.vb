''' <summary>
''' Holds a range record tied to a customer as separate fields: FromNumber and ToNumber are Int64,
''' Remaining is Int32 and LastUsed is a String. Nothing here links these fields, so for FromNumber
''' 1000 and ToNumber 1099, Remaining is not worked out as 100 and keeps whatever the caller
''' assigned. Each property only reads or writes its private field, with no checks. ExpiryDate,
''' FirstUsedDate, LastUsedDate, ModifiedDate and TS are nullable and read Nothing until set, while
''' IssueDate reads DateTime.MinValue. SoldEach and SoldWeight are Decimals whose currency and unit
''' are separate strings that are never checked against them.
''' </summary>
Public Class CustomerHAWBRange

    Private _ID As Int32
#Region "Public Properties"
    ' ReSharper disable once ConvertToAutoProperty
    Public Property ID() As Int32
        Get
            Return Me._ID
        End Get
        Set(ByVal value As Int32)
            Me._ID = value
        End Set
    End Property

    Private _CustomerID As Int32
    ' ReSharper disable once ConvertToAutoProperty
    Public Property CustomerID() As Int32
        Get
            Return Me._CustomerID
        End Get
        Set(ByVal value As Int32)
            Me._CustomerID = value
        End Set
    End Property

    Private _RangeType As Byte
    ' ReSharper disable once ConvertToAutoProperty
    Public Property RangeType() As Byte
        Get
            Return Me._RangeType
        End Get
        Set(ByVal value As Byte)
            Me._RangeType = value
        End Set
    End Property

    Private _ProductGroup As String
    ' ReSharper disable once ConvertToAutoProperty
    Public Property ProductGroup() As String
        Get
            Return Me._ProductGroup
        End Get
        Set(ByVal value As String)
            Me._ProductGroup = value
        End Set
    End Property

    Private _FromNumber As Int64
    ' ReSharper disable once ConvertToAutoProperty
    Public Property FromNumber() As Int64
        Get
            Return Me._FromNumber
        End Get
        Set(ByVal value As Int64)
            Me._FromNumber = value
        End Set
    End Property

    Private _ToNumber As Int64
    ' ReSharper disable once ConvertToAutoProperty
    Public Property ToNumber() As Int64
        Get
            Return Me._ToNumber
        End Get
        Set(ByVal value As Int64)
            Me._ToNumber = value
        End Set
    End Property

    Private _LastUsed As String
    ' ReSharper disable once ConvertToAutoProperty
    Public Property LastUsed() As String
        Get
            Return Me._LastUsed
        End Get
        Set(ByVal value As String)
            Me._LastUsed = value
        End Set
    End Property

    Private _Remaining As Int32
    ' ReSharper disable once ConvertToAutoProperty
    Public Property Remaining() As Int32
        Get
            Return Me._Remaining
        End Get
        Set(ByVal value As Int32)
            Me._Remaining = value
        End Set
    End Property

    Private _IssueDate As DateTime
    ' ReSharper disable once ConvertToAutoProperty
    Public Property IssueDate() As DateTime
        Get
            Return Me._IssueDate
        End Get
        Set(ByVal value As DateTime)
            Me._IssueDate = value
        End Set
    End Property

    Private _ExpiryDate As DateTime?
    ' ReSharper disable once ConvertToAutoProperty
    Public Property ExpiryDate() As DateTime?
        Get
            Return Me._ExpiryDate
        End Get
        Set(ByVal value? As DateTime)
            Me._ExpiryDate = value
        End Set
    End Property

    Private _FirstUsedDate As DateTime?
    ' ReSharper disable once ConvertToAutoProperty
    Public Property FirstUsedDate() As DateTime?
        Get
            Return Me._FirstUsedDate
        End Get
        Set(ByVal value? As DateTime)
            Me._FirstUsedDate = value
        End Set
    End Property

    Private _LastUsedDate As DateTime?
    ' ReSharper disable once ConvertToAutoProperty
    Public Property LastUsedDate() As DateTime?
        Get
            Return Me._LastUsedDate
        End Get
        Set(ByVal value? As DateTime)
            Me._LastUsedDate = value
        End Set
    End Property

    Private _SoldEach As Decimal
    ' ReSharper disable once ConvertToAutoProperty
    Public Property SoldEach() As Decimal
        Get
            Return Me._SoldEach
        End Get
        Set(ByVal value As Decimal)
            Me._SoldEach = value
        End Set
    End Property

    Private _SoldCurrency As String
    ' ReSharper disable once ConvertToAutoProperty
    Public Property SoldCurrency() As String
        Get
            Return Me._SoldCurrency
        End Get
        Set(ByVal value As String)
            Me._SoldCurrency = value
        End Set
    End Property

    Private _SoldWeight As Decimal
    ' ReSharper disable once ConvertToAutoProperty
    Public Property SoldWeight() As Decimal
        Get
            Return Me._SoldWeight
        End Get
        Set(ByVal value As Decimal)
            Me._SoldWeight = value
        End Set
    End Property

    Private _SoldWeightUnit As String
    ' ReSharper disable once ConvertToAutoProperty
    Public Property SoldWeightUnit() As String
        Get
            Return Me._SoldWeightUnit
        End Get
        Set(ByVal value As String)
            Me._SoldWeightUnit = value
        End Set
    End Property

    Private _DocumentID As Int32
    ' ReSharper disable once ConvertToAutoProperty
    Public Property DocumentID() As Int32
        Get
            Return Me._DocumentID
        End Get
        Set(ByVal value As Int32)
            Me._DocumentID = value
        End Set
    End Property

    Private _Active As Boolean
    ' ReSharper disable once ConvertToAutoProperty
    Public Property Active() As Boolean
        Get
            Return Me._Active
        End Get
        Set(ByVal value As Boolean)
            Me._Active = value
        End Set
    End Property

    Private _ReorderLevel As Int32
    ' ReSharper disable once ConvertToAutoProperty
    Public Property ReorderLevel() As Int32
        Get
            Return Me._ReorderLevel
        End Get
        Set(ByVal value As Int32)
            Me._ReorderLevel = value
        End Set
    End Property

    Private _RangesDestinations As String
    ' ReSharper disable once ConvertToAutoProperty
    Public Property RangesDestinations() As String
        Get
            Return Me._RangesDestinations
        End Get
        Set(ByVal value As String)
            Me._RangesDestinations = value
        End Set
    End Property

    Private _CreatedBy As String
    ' ReSharper disable once ConvertToAutoProperty
    Public Property CreatedBy() As String
        Get
            Return Me._CreatedBy
        End Get
        Set(ByVal value As String)
            Me._CreatedBy = value
        End Set
    End Property

    Private _ModifiedBy As String
    ' ReSharper disable once ConvertToAutoProperty
    Public Property ModifiedBy() As String
        Get
            Return Me._ModifiedBy
        End Get
        Set(ByVal value As String)
            Me._ModifiedBy = value
        End Set
    End Property

    Private _ModifiedDate As DateTime?
    ' ReSharper disable once ConvertToAutoProperty
    Public Property ModifiedDate() As DateTime?
        Get
            Return Me._ModifiedDate
        End Get
        Set(ByVal value? As DateTime)
            Me._ModifiedDate = value
        End Set
    End Property

    Private _TS As DateTime?
    ' ReSharper disable once ConvertToAutoProperty
    Public Property TS() As DateTime?
        Get
            Return Me._TS
        End Get
        Set(ByVal value? As DateTime)
            Me._TS = value
        End Set
    End Property
#End Region
End Class
