''' <summary>
''' Holds one account's electronic-invoice delivery settings as a mutable data object. Every value
''' lives in a private field and is read and written through a property that passes it through
''' unchanged, with no validation, defaults or side effects. Nothing links the properties to each
''' other, so callers must keep related values consistent themselves. Unset members keep the
''' language defaults: 0 for Integer, False for Boolean, and Nothing for String and for the nullable
''' ModifiedDate.
''' </summary>
Public Class AccountEInvoice

#Region " Properties "

#Region " Fields "

    Private _accountEInvoiceID As Integer
    Private _productGroup As String
    Private _destinationTypeID As Integer
    Private _destinationParameter1 As String
    Private _destinationParameter2 As String
    Private _destinationParameter3 As String
    Private _destinationParameter4 As String
    Private _destinationParameter5 As String
    Private _formatType As Integer
    Private _fileFormat As String
    Private _reportID As Integer
    Private _runAt As String
    Private _active As Boolean
    Private _modifiedBy As String
    ''' <summary>
    ''' This field is nullable, unlike the non-nullable _ts, so a record that was never modified can
    ''' be told apart: ModifiedDate.HasValue is False rather than holding a sentinel date.
    ''' </summary>
    Private _modifiedDate As Date?
    Private _createdBy As String
    ''' <summary>
    ''' This field is non-nullable, so a new instance reports DateTime.MinValue here until TS is
    ''' assigned.
    ''' </summary>
    Private _ts As DateTime

#End Region

    Public Property AccountEInvoiceID() As Integer
        Get
            Return _accountEInvoiceID
        End Get
        Set(ByVal Value As Integer)
            ' The setter parameter is declared as Value but the body writes value. Visual Basic
            ' names are case-insensitive, so both refer to the same parameter, here and in every
            ' setter below.
            _accountEInvoiceID = value
        End Set
    End Property

    Public Property ProductGroup() As String
        Get
            Return _productGroup
        End Get
        Set(ByVal Value As String)
            _productGroup = value
        End Set
    End Property

    Public Property DestinationTypeID() As Integer
        Get
            Return _destinationTypeID
        End Get
        Set(ByVal Value As Integer)
            _destinationTypeID = value
        End Set
    End Property

    ''' <summary>
    ''' The five destination parameters are stored independently, with no check against
    ''' DestinationTypeID or against each other, and any of them may be Nothing.
    ''' </summary>
    Public Property DestinationParameter1() As String
        Get
            Return _destinationParameter1
        End Get
        Set(ByVal Value As String)
            _destinationParameter1 = value
        End Set
    End Property

    Public Property DestinationParameter2() As String
        Get
            Return _destinationParameter2
        End Get
        Set(ByVal Value As String)
            _destinationParameter2 = value
        End Set
    End Property

    Public Property DestinationParameter3() As String
        Get
            Return _destinationParameter3
        End Get
        Set(ByVal Value As String)
            _destinationParameter3 = value
        End Set
    End Property

    Public Property DestinationParameter4() As String
        Get
            Return _destinationParameter4
        End Get
        Set(ByVal Value As String)
            _destinationParameter4 = value
        End Set
    End Property

    Public Property DestinationParameter5() As String
        Get
            Return _destinationParameter5
        End Get
        Set(ByVal Value As String)
            _destinationParameter5 = value
        End Set
    End Property

    Public Property FormatType() As Integer
        Get
            Return _formatType
        End Get
        Set(ByVal Value As Integer)
            _formatType = value
        End Set
    End Property

    Public Property FileFormat() As String
        Get
            Return _fileFormat
        End Get
        Set(ByVal Value As String)
            _fileFormat = value
        End Set
    End Property

    Public Property ReportID() As Integer
        Get
            Return _reportID
        End Get
        Set(ByVal Value As Integer)
            _reportID = value
        End Set
    End Property

    ''' <summary>
    ''' RunAt is kept as free text rather than a DateTime, so whatever string is assigned is
    ''' returned as-is, without parsing.
    ''' </summary>
    Public Property RunAt() As String
        Get
            Return _runAt
        End Get
        Set(ByVal Value As String)
            _runAt = value
        End Set
    End Property

    ''' <summary>
    ''' This defaults to False, so a newly constructed instance is inactive until Active is set.
    ''' </summary>
    Public Property Active() As Boolean
        Get
            Return _active
        End Get
        Set(ByVal Value As Boolean)
            _active = value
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

    ''' <summary>
    ''' Assigning Nothing clears the stored date, and the getter then returns a Date? with no value
    ''' instead of throwing.
    ''' </summary>
    Public Property ModifiedDate() As Date?
        Get
            Return _modifiedDate
        End Get
        Set(ByVal Value As Date?)
            _modifiedDate = value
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
