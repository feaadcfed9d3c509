''' <summary>
''' These rate sheet classes live in Elsazo.AlbeRel.ExpAcc.Contracts, not the .Entities namespace
''' the other models use, so callers need the matching Imports. Every amount is a nullable
''' Double, so a missing base or increment stays Nothing instead of reading as 0.
''' </summary>
Public Class RateSheetProductTypeCharge
    Dim _ID As Integer
    Public Property ID() As Integer
        Get
            Return _ID
        End Get
        Set(value As Integer)
            _ID = value
        End Set
    End Property

    ''' <summary>
    ''' RSProductTypeID is a plain Integer with no reference check, so an unset instance carries 0.
    ''' </summary>
    Dim _RSProductTypeID As Integer
    Public Property RSProductTypeID() As Integer
        Get
            Return _RSProductTypeID
        End Get
        Set(value As Integer)
            _RSProductTypeID = value
        End Set
    End Property
    Dim _ProductType As String
    Public Property ProductType() As String
        Get
            Return _ProductType
        End Get
        Set(value As String)
            _ProductType = value
        End Set
    End Property
    ''' <summary>
    ''' BaseWeight and BaseCharge are separate nullable values, and the class does not require them
    ''' to be set together, so either can be Nothing while the other holds a number.
    ''' </summary>
    Dim _BaseWeight As Nullable(Of Double)
    Public Property BaseWeight() As Nullable(Of Double)
        Get
            Return _BaseWeight
        End Get
        Set(value As Nullable(Of Double))
            _BaseWeight = value
        End Set
    End Property
    Dim _BaseCharge As Nullable(Of Double)
    Public Property BaseCharge() As Nullable(Of Double)
        Get
            Return _BaseCharge
        End Get
        Set(value As Nullable(Of Double))
            _BaseCharge = value
        End Set
    End Property
    ''' <summary>
    ''' The class holds no arithmetic; it stores the increment pair exactly as given, including zero
    ''' or negative values.
    ''' </summary>
    Dim _WeightIncrement As Nullable(Of Double)
    Public Property WeightIncrement() As Nullable(Of Double)
        Get
            Return _WeightIncrement
        End Get
        Set(value As Nullable(Of Double))
            _WeightIncrement = value
        End Set
    End Property
    ''' <summary>
    ''' In Visual Basic, arithmetic on Nullable(Of Double) values yields Nothing when any operand is
    ''' Nothing. For example, BaseCharge + IncrementCharge with IncrementCharge unset gives Nothing,
    ''' not BaseCharge.
    ''' </summary>
    Dim _IncrementCharge As Nullable(Of Double)
    Public Property IncrementCharge() As Nullable(Of Double)
        Get
            Return _IncrementCharge
        End Get
        Set(value As Nullable(Of Double))
            _IncrementCharge = value
        End Set
    End Property

End Class

''' <summary>
''' RateSheetServiceCharge has the same shape as RateSheetProductTypeCharge, except that Service
''' replaces ProductType. The two share no base class, so a change to one has to be repeated in the
''' other by hand.
''' </summary>
Public Class RateSheetServiceCharge

    Dim _ID As Integer
    Public Property ID() As Integer
        Get
            Return _ID
        End Get
        Set(value As Integer)
            _ID = value
        End Set
    End Property
    Dim _RSProductTypeID As Integer
    Public Property RSProductTypeID() As Integer
        Get
            Return _RSProductTypeID
        End Get
        Set(value As Integer)
            _RSProductTypeID = value
        End Set
    End Property
    Dim _Service As String
    Public Property Service() As String
        Get
            Return _Service
        End Get
        Set(value As String)
            _Service = value
        End Set
    End Property
    ''' <summary>
    ''' These are the same nullable amounts as in the product type charge: 0 assigned here stays 0
    ''' and remains distinct from Nothing.
    ''' </summary>
    Dim _BaseWeight As Nullable(Of Double)
    Public Property BaseWeight() As Nullable(Of Double)
        Get
            Return _BaseWeight
        End Get
        Set(value As Nullable(Of Double))
            _BaseWeight = value
        End Set
    End Property
    Dim _BaseCharge As Nullable(Of Double)
    Public Property BaseCharge() As Nullable(Of Double)
        Get
            Return _BaseCharge
        End Get
        Set(value As Nullable(Of Double))
            _BaseCharge = value
        End Set
    End Property
    Dim _WeightIncrement As Nullable(Of Double)
    Public Property WeightIncrement() As Nullable(Of Double)
        Get
            Return _WeightIncrement
        End Get
        Set(value As Nullable(Of Double))
            _WeightIncrement = value
        End Set
    End Property
    Dim _IncrementCharge As Nullable(Of Double)
    Public Property IncrementCharge() As Nullable(Of Double)
        Get
            Return _IncrementCharge
        End Get
        Set(value As Nullable(Of Double))
            _IncrementCharge = value
        End Set
    End Property

End Class
''' <summary>
''' Category is declared beside the rate sheet classes, outside the Entities namespace, and links to
''' another category only through the Integer ParentCategoryID.
''' </summary>
Public Class Category
    Dim _Id As Integer
    Public Property Id() As Integer
        Get
            Return _Id
        End Get
        Set(value As Integer)
            _Id = value
        End Set
    End Property
    Dim _Code As String
    Public Property Code() As String
        Get
            Return _Code
        End Get
        Set(value As String)
            _Code = value
        End Set
    End Property
    Dim _Name As String
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(value As String)
            _Name = value
        End Set
    End Property
    ''' <summary>
    ''' ParentCategoryID is a non-nullable Integer, so a category with no assigned parent reads 0,
    ''' and nothing checks that the ID refers to an existing category or differs from Id.
    ''' </summary>
    Dim _ParentCategoryID As Integer
    Public Property ParentCategoryID() As Integer
        Get
            Return _ParentCategoryID
        End Get
        Set(value As Integer)
            _ParentCategoryID = value
        End Set
    End Property
End Class
