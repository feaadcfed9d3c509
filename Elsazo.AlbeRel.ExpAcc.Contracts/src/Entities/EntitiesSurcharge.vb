Namespace Entities
    ''' <summary>
    ''' Plain property bag with no validation. Every setter stores the value as given, so checks on
    ''' ranges, signs or date order belong to the code that fills or reads it.
    ''' </summary>
    Public Class EntitiesSurcharge
        ''' <summary>
        ''' Dim at class level makes each backing field Private, so outside code reaches the values
        ''' only through the matching property. Each Get returns the field and each Set overwrites
        ''' it, with no other side effect.
        ''' </summary>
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
        ''' Entity and the other String fields start as Nothing, so reading one before it is set
        ''' gives Nothing rather than an empty string. Calling a string method on it without a check
        ''' throws NullReferenceException.
        ''' </summary>
        Dim _Entity As String
        Public Property Entity() As String
            Get
                Return _Entity
            End Get
            Set(value As String)
                _Entity = value
            End Set
        End Property

        Dim _ProductGroup As String
        Public Property ProductGroup() As String
            Get
                Return _ProductGroup
            End Get
            Set(value As String)
                _ProductGroup = value
            End Set
        End Property

        Dim _SurchargeName As String
        Public Property SurchargeName() As String
            Get
                Return _SurchargeName
            End Get
            Set(value As String)
                _SurchargeName = value
            End Set
        End Property

        ''' <summary>
        ''' Accumulator starts False, so an instance that was never assigned reads the same as one
        ''' explicitly set to False.
        ''' </summary>
        Dim _Accumulator As Boolean
        Public Property Accumulator() As Boolean
            Get
                Return _Accumulator
            End Get
            Set(value As Boolean)
                _Accumulator = value
            End Set
        End Property

        ''' <summary>
        ''' SurchargeGroup starts at 0, so group 0 and "never assigned" cannot be told apart here.
        ''' </summary>
        Dim _SurchargeGroup As Integer
        Public Property SurchargeGroup() As Integer
            Get
                Return _SurchargeGroup
            End Get
            Set(value As Integer)
                _SurchargeGroup = value
            End Set
        End Property

        Dim _CreatedBy As String
        Public Property CreatedBy() As String
            Get
                Return _CreatedBy
            End Get
            Set(value As String)
                _CreatedBy = value
            End Set
        End Property

        Dim _ModifiedBy As String
        Public Property ModifiedBy() As String
            Get
                Return _ModifiedBy
            End Get
            Set(value As String)
                _ModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' ModifiedDate keeps whatever Kind the caller's Date carries, because the setter does no
        ''' local-to-UTC conversion. Comparing it with TS or another date assumes both were filled
        ''' the same way.
        ''' </summary>
        Dim _ModifiedDate As Date
        Public Property ModifiedDate() As Date
            Get
                Return _ModifiedDate
            End Get
            Set(value As Date)
                _ModifiedDate = value
            End Set
        End Property

        ''' <summary>
        ''' TS is a non-nullable Date, so a row whose filler never sets it reads Date.MinValue
        ''' rather than Nothing.
        ''' </summary>
        Dim _TS As Date
        Public Property TS() As Date
            Get
                Return _TS
            End Get
            Set(value As Date)
                _TS = value
            End Set
        End Property

        ''' <summary>
        ''' Byte limits Priority to 0 through 255. A wider Integer has to be converted first, and a
        ''' checked conversion such as CByte(300) throws OverflowException.
        ''' </summary>
        Dim _Priority As Byte
        ''' <summary>
        ''' Byte is unsigned, so Priority cannot hold a negative value either, and CByte(-1) throws
        ''' OverflowException just as an over-range value does.
        ''' </summary>
        Public Property Priority() As Byte
            Get
                Return _Priority
            End Get
            Set(value As Byte)
                _Priority = value
            End Set
        End Property

        ''' <summary>
        ''' SurchargeType, OperatorField and Value are nullable, so "not set" stays distinct from 0.
        ''' The Integer, Single and Date members beside them default to 0 or Date.MinValue and
        ''' cannot show absence.
        ''' </summary>
        Dim _SurchargeType As Nullable(Of Integer)
        ''' <summary>
        ''' Reading SurchargeType.Value while HasValue is False throws InvalidOperationException.
        ''' GetValueOrDefault returns 0 instead, which gives up the distinction the nullable type
        ''' keeps.
        ''' </summary>
        Public Property SurchargeType() As Nullable(Of Integer)
            Get
                Return _SurchargeType
            End Get
            Set(value As Nullable(Of Integer))
                _SurchargeType = value
            End Set
        End Property

        ''' <summary>
        ''' StartDate and EndDate are non-nullable, so an unset bound reads as Date.MinValue.
        ''' Nothing here keeps EndDate at or after StartDate.
        ''' </summary>
        Dim _StartDate As Date
        Public Property StartDate() As Date
            Get
                Return _StartDate
            End Get
            Set(value As Date)
                _StartDate = value
            End Set
        End Property

        Dim _EndDate As Date
        Public Property EndDate() As Date
            Get
                Return _EndDate
            End Get
            Set(value As Date)
                _EndDate = value
            End Set
        End Property

        ''' <summary>
        ''' Active is a flag that the setter never relates to StartDate or EndDate, so an instance
        ''' can be Active while its range has already ended. How that case is resolved is left to
        ''' callers.
        ''' </summary>
        Dim _Active As Boolean
        Public Property Active() As Boolean
            Get
                Return _Active
            End Get
            Set(value As Boolean)
                _Active = value
            End Set
        End Property

        ''' <summary>
        ''' OperatorField accepts any Integer or Nothing. The class attaches no meaning to the code
        ''' and restricts it to no set of values.
        ''' </summary>
        Dim _OperatorField As Nullable(Of Integer)
        Public Property OperatorField() As Nullable(Of Integer)
            Get
                Return _OperatorField
            End Get
            Set(value As Nullable(Of Integer))
                _OperatorField = value
            End Set
        End Property

        ''' <summary>
        ''' Single holds about seven significant digits. Weight, Value, PercentageApplyOver,
        ''' MinimumAmount and ApplyOverValue all share this limit, so 1234567.89 is stored as
        ''' 1234567.875 and the cents are lost.
        ''' </summary>
        Dim _Weight As Single
        ''' <summary>
        ''' Weight is a plain Single, so unlike Value it defaults to 0 rather than Nothing when
        ''' never assigned.
        ''' </summary>
        Public Property Weight() As Single
            Get
                Return _Weight
            End Get
            Set(value As Single)
                _Weight = value
            End Set
        End Property

        ''' <summary>
        ''' Through VB's lifted operators, arithmetic on an unset Value yields Nothing, so Value * 2
        ''' is Nothing when HasValue is False. A comparison such as Value &gt; 0 also gives Nothing,
        ''' which an If statement treats as False.
        ''' </summary>
        Dim _Value As Nullable(Of Single)
        Public Property Value() As Nullable(Of Single)
            Get
                Return _Value
            End Get
            Set(value As Nullable(Of Single))
                _Value = value
            End Set
        End Property

        ''' <summary>
        ''' Currency and CountryCode are stored exactly as passed, with no trimming, case change or
        ''' length check, so "eur" and "EUR" remain different values.
        ''' </summary>
        Dim _Currency As String
        Public Property Currency() As String
            Get
                Return _Currency
            End Get
            Set(value As String)
                _Currency = value
            End Set
        End Property

        Dim _CountryCode As String
        Public Property CountryCode() As String
            Get
                Return _CountryCode
            End Get
            Set(value As String)
                _CountryCode = value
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
        ''' PercentageOf is a String and PercentageApplyOver is a Single, and this class sets no
        ''' link or consistency rule between them.
        ''' </summary>
        Dim _PercentageOf As String
        Public Property PercentageOf() As String
            Get
                Return _PercentageOf
            End Get
            Set(value As String)
                _PercentageOf = value
            End Set
        End Property

        ''' <summary>
        ''' Binary Single cannot hold most decimal fractions exactly. For example, 0.1 is stored as
        ''' about 0.100000001490116, so an equality test against a computed percentage can fail
        ''' where a tolerance check would pass.
        ''' </summary>
        Dim _PercentageApplyOver As Single
        Public Property PercentageApplyOver() As Single
            Get
                Return _PercentageApplyOver
            End Get
            Set(value As Single)
                _PercentageApplyOver = value
            End Set
        End Property

        ''' <summary>
        ''' MinimumAmount has no sign check, so a negative amount is kept as given. An unset field
        ''' also reads 0, the same as an explicit zero minimum.
        ''' </summary>
        Dim _MinimumAmount As Single
        Public Property MinimumAmount() As Single
            Get
                Return _MinimumAmount
            End Get
            Set(value As Single)
                _MinimumAmount = value
            End Set
        End Property

        Dim _ApplyOver As String
        Public Property ApplyOver() As String
            Get
                Return _ApplyOver
            End Get
            Set(value As String)
                _ApplyOver = value
            End Set
        End Property

        ''' <summary>
        ''' ApplyOverValue defaults to 0, so a row whose ApplyOver string was set but whose value
        ''' was never assigned reads 0 beside it.
        ''' </summary>
        Dim _ApplyOverValue As Single
        Public Property ApplyOverValue() As Single
            Get
                Return _ApplyOverValue
            End Get
            Set(value As Single)
                _ApplyOverValue = value
            End Set
        End Property

        ''' <summary>
        ''' ApplyFunction and AddChargeCode are free-form strings. Their content is never checked
        ''' here, and an empty string and Nothing stay distinct values.
        ''' </summary>
        Dim _ApplyFunction As String
        Public Property ApplyFunction() As String
            Get
                Return _ApplyFunction
            End Get
            Set(value As String)
                _ApplyFunction = value
            End Set
        End Property

        Dim _AddChargeCode As String
        Public Property AddChargeCode() As String
            Get
                Return _AddChargeCode
            End Get
            Set(value As String)
                _AddChargeCode = value
            End Set
        End Property
    End Class
End Namespace
