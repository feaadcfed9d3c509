''' <summary>
''' Holds one customer setting row as a mutable set of properties. Each public property reads and
''' writes its own private field with no validation, conversion or trimming, so whatever a caller
''' assigns, including Nothing or an empty string, comes back unchanged. No constructor is declared,
''' so a new instance starts with Id and CustomerID at 0, Active at False, TS at Date.MinValue, and
''' every String and ModifiedDate at Nothing. Equals is not overridden, so two instances holding
''' identical values still compare by reference.
''' </summary>
Public Class CustomerSettingPropertyDto
    Dim _Id As Integer
    Public Property Id As Integer
        Get
            Return _Id
        End Get
        Set(value As Integer)
            _Id = value
        End Set
    End Property

    ''' <summary>
    ''' CustomerID is an Integer while CustomerNo further down is a String; the two are stored
    ''' independently, and setting one never updates the other.
    ''' </summary>
    Dim _CustomerID As Integer
    Public Property CustomerID As Integer
        Get
            Return _CustomerID
        End Get
        Set(value As Integer)
            _CustomerID = value
        End Set
    End Property

    Dim _ProductGroup As String
    Public Property ProductGroup As String
        Get
            Return _ProductGroup
        End Get
        Set(value As String)
            _ProductGroup = value
        End Set
    End Property

    Dim _ProductTypes As String
    ''' <summary>
    ''' ProductTypes is kept as a single String, and the class neither splits nor checks it, so any
    ''' list format inside it is up to the code that fills it.
    ''' </summary>
    Public Property ProductTypes As String
        Get
            Return _ProductTypes
        End Get
        Set(value As String)
            _ProductTypes = value
        End Set
    End Property

    Dim _PropertyCode As String
    Public Property PropertyCode As String
        Get
            Return _PropertyCode
        End Get
        Set(value As String)
            _PropertyCode = value
        End Set
    End Property

    Dim _Value As String
    ''' <summary>
    ''' Visual Basic names are case-insensitive, so inside this setter the parameter named value
    ''' shadows the property Value, and _Value = value stores the incoming argument instead of
    ''' reading the property.
    ''' </summary>
    Public Property Value As String
        Get
            Return _Value
        End Get
        Set(value As String)
            _Value = value
        End Set
    End Property

    Dim _Value1 As String
    ''' <summary>
    ''' Value1 through Value4 are four more independent String slots beside Value, with no default
    ''' and no fallback to one another.
    ''' </summary>
    Public Property Value1 As String
        Get
            Return _Value1
        End Get
        Set(value As String)
            _Value1 = value
        End Set
    End Property

    Dim _Value2 As String
    Public Property Value2 As String
        Get
            Return _Value2
        End Get
        Set(value As String)
            _Value2 = value
        End Set
    End Property



    Dim _Value3 As String
    Public Property Value3 As String
        Get
            Return _Value3
        End Get
        Set(value As String)
            _Value3 = value
        End Set
    End Property

    Dim _Value4 As String
    Public Property Value4 As String
        Get
            Return _Value4
        End Get
        Set(value As String)
            _Value4 = value
        End Set
    End Property
    Dim _CreatedBy As String
    Public Property CreatedBy As String
        Get
            Return _CreatedBy
        End Get
        Set(value As String)
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' TS is a plain Date, so an unset instance reports Date.MinValue rather than Nothing, unlike
    ''' ModifiedDate below, which stays Nothing until it is assigned.
    ''' </summary>
    Dim _TS As Date
    Public Property TS As Date
        Get
            Return _TS
        End Get
        Set(value As Date)
            _TS = value
        End Set
    End Property

    Dim _ModifiedBy As String
    Public Property ModifiedBy As String
        Get
            Return _ModifiedBy
        End Get
        Set(value As String)
            _ModifiedBy = value
        End Set
    End Property

    Dim _ModifiedDate As Nullable(Of Date)
    Public Property ModifiedDate As Nullable(Of Date)
        Get
            Return _ModifiedDate
        End Get
        Set(value As Nullable(Of Date))
            _ModifiedDate = value
        End Set
    End Property
    ''' <summary>
    ''' Active is a non-nullable Boolean, so a new instance reads False until the flag is set.
    ''' </summary>
    Dim _Active As Boolean
    Public Property Active As Boolean
        Get
            Return _Active
        End Get
        Set(value As Boolean)
            _Active = value
        End Set
    End Property

    Dim _CustomerNo As String
    Public Property CustomerNo As String
        Get
            Return _CustomerNo
        End Get
        Set(value As String)
            _CustomerNo = value
        End Set
    End Property

    Dim _Entity As String
    Public Property Entity As String
        Get
            Return _Entity
        End Get
        Set(value As String)
            _Entity = value
        End Set
    End Property


    Dim _CustomerName As String
    Public Property CustomerName As String
        Get
            Return _CustomerName
        End Get
        Set(value As String)
            _CustomerName = value
        End Set
    End Property
End Class
