' Transfers one mapping row, with its descriptive texts and its customer display flags, as a data
' contract that only stores values. Each property forwards to a private field and is serialized
' under its own name in the shared schema namespace. Nothing here validates or links the fields,
' so Culture, Sequence and the flags are plain values for the consumer to interpret.
Imports System
Imports System.Runtime.Serialization

<DataContract(Namespace:="http://schemas.example/elsazo/alberel/core/schemas")> _
Public Class PIMappingExtendedRecord
    Private _ID As Integer
    <DataMember()> _
    Public Property ID() As Integer
        Get
            Return _ID
        End Get
        Set(ByVal value As Integer)
            _ID = value
        End Set
    End Property
    ''' <summary>
    ''' This is a plain Integer, so an unset parent mapping reads as 0 rather than as absent.
    ''' </summary>
    Private _PIMappingID As Integer
    <DataMember()> _
    Public Property PIMappingID() As Integer
        Get
            Return _PIMappingID
        End Get
        Set(ByVal value As Integer)
            _PIMappingID = value
        End Set
    End Property
    Private _ProductGroup As String
    <DataMember()> _
    Public Property ProductGroup() As String
        Get
            Return _ProductGroup
        End Get
        Set(ByVal value As String)
            _ProductGroup = value
        End Set
    End Property
    ''' <summary>
    ''' This is a single string despite the plural name, and the class defines no separator for any
    ''' list packed into it.
    ''' </summary>
    Private _ProductTypes As String
    <DataMember()> _
    Public Property ProductTypes() As String
        Get
            Return _ProductTypes
        End Get
        Set(ByVal value As String)
            _ProductTypes = value
        End Set
    End Property
    Private _TrackingCodeDescription As String
    <DataMember()> _
    Public Property TrackingCodeDescription() As String
        Get
            Return _TrackingCodeDescription
        End Get
        Set(ByVal value As String)
            _TrackingCodeDescription = value
        End Set
    End Property
    Private _TrackingConditionDesc As String
    <DataMember()> _
    Public Property TrackingConditionDesc() As String
        Get
            Return _TrackingConditionDesc
        End Get
        Set(ByVal value As String)
            _TrackingConditionDesc = value
        End Set
    End Property
    Private _ProblemCodeDescription As String
    <DataMember()> _
    Public Property ProblemCodeDescription() As String
        Get
            Return _ProblemCodeDescription
        End Get
        Set(ByVal value As String)
            _ProblemCodeDescription = value
        End Set
    End Property
    Private _CategoryID As Integer
    <DataMember()> _
    Public Property CategoryID() As Integer
        Get
            Return _CategoryID
        End Get
        Set(ByVal value As Integer)
            _CategoryID = value
        End Set
    End Property
    ''' <summary>
    ''' No ordering is applied here, so sorting by Sequence is left to the consumer, and duplicate
    ''' values are not prevented.
    ''' </summary>
    Private _Sequence As Integer
    <DataMember()> _
    Public Property Sequence() As Integer
        Get
            Return _Sequence
        End Get
        Set(ByVal value As Integer)
            _Sequence = value
        End Set
    End Property
    ''' <summary>
    ''' Booleans default to False, so a record deserialized without this element reads as False.
    ''' </summary>
    Private _CustomerView As Boolean
    <DataMember()> _
    Public Property CustomerView() As Boolean
        Get
            Return _CustomerView
        End Get
        Set(ByVal value As Boolean)
            _CustomerView = value
        End Set
    End Property
    Private _CustomerDescription As String
    <DataMember()> _
    Public Property CustomerDescription() As String
        Get
            Return _CustomerDescription
        End Get
        Set(ByVal value As String)
            _CustomerDescription = value
        End Set
    End Property
    ''' <summary>
    ''' The two comment flags are independent of CustomerView, and nothing forces them to False when
    ''' CustomerView is False.
    ''' </summary>
    Private _CustomerViewComment1 As Boolean
    <DataMember()> _
    Public Property CustomerViewComment1() As Boolean
        Get
            Return _CustomerViewComment1
        End Get
        Set(ByVal value As Boolean)
            _CustomerViewComment1 = value
        End Set
    End Property
    Private _CustomerViewComment2 As Boolean
    <DataMember()> _
    Public Property CustomerViewComment2() As Boolean
        Get
            Return _CustomerViewComment2
        End Get
        Set(ByVal value As Boolean)
            _CustomerViewComment2 = value
        End Set
    End Property
    ''' <summary>
    ''' This is free text that is never parsed into a CultureInfo here, so an invalid culture name
    ''' is only caught, if at all, by the code that uses it.
    ''' </summary>
    Private _Culture As String
    <DataMember()> _
    Public Property Culture() As String
        Get
            Return _Culture
        End Get
        Set(ByVal value As String)
            _Culture = value
        End Set
    End Property
End Class
