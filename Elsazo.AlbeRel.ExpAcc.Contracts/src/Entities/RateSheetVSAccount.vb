' Links a rate sheet to an account through integer identifiers and carries a set of string values
' with that link. Each property only reads or writes its private field. Nothing checks, trims or
' normalises the strings, and an unset string reads Nothing rather than an empty string. The
' RateSheet object property and RateSheetID are stored separately, so code that loads or changes
' one must set the other itself.
Imports Elsazo.Core.ComponentModel

Namespace Entities
Public Class RateSheetVSAccount

    ''' <summary>
    ''' Int32 fields read 0 until set, which looks the same as an explicit 0.
    ''' </summary>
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

    Private _RateSheetID As Int32
    ' ReSharper disable once ConvertToAutoProperty
    Public Property RateSheetID() As Int32
        Get
            Return Me._RateSheetID
        End Get
        Set(ByVal value As Int32)
            Me._RateSheetID = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing checks that the account exists or that the pair of RateSheetID and AccountID is
    ''' unique among instances.
    ''' </summary>
    Private _AccountID As Int32
    ' ReSharper disable once ConvertToAutoProperty
    Public Property AccountID() As Int32
        Get
            Return Me._AccountID
        End Get
        Set(ByVal value As Int32)
            Me._AccountID = value
        End Set
    End Property

    ''' <summary>
    ''' This property and the string properties after it, up to PaymentOption, are independent. None
    ''' checks its value against the others or against the account, so any mix can be stored,
    ''' including all Nothing.
    ''' </summary>
    Private _ChargeCode As String
    ' ReSharper disable once ConvertToAutoProperty
    Public Property ChargeCode() As String
        Get
            Return Me._ChargeCode
        End Get
        Set(ByVal value As String)
            Me._ChargeCode = value
        End Set
    End Property

    Private _HAWBOrigin As String
    ' ReSharper disable once ConvertToAutoProperty
    Public Property HAWBOrigin() As String
        Get
            Return Me._HAWBOrigin
        End Get
        Set(ByVal value As String)
            Me._HAWBOrigin = value
        End Set
    End Property

    Private _ExEntity As String
    ' ReSharper disable once ConvertToAutoProperty
    Public Property ExEntity() As String
        Get
            Return Me._ExEntity
        End Get
        Set(ByVal value As String)
            Me._ExEntity = value
        End Set
    End Property

    Private _Linehauler As String
    ' ReSharper disable once ConvertToAutoProperty
    Public Property Linehauler() As String
        Get
            Return Me._Linehauler
        End Get
        Set(ByVal value As String)
            Me._Linehauler = value
        End Set
    End Property

    Private _ShipperNumber As String
    ' ReSharper disable once ConvertToAutoProperty
    Public Property ShipperNumber() As String
        Get
            Return Me._ShipperNumber
        End Get
        Set(ByVal value As String)
            Me._ShipperNumber = value
        End Set
    End Property

    Private _ConsigneeNumber As String
    ' ReSharper disable once ConvertToAutoProperty
    Public Property ConsigneeNumber() As String
        Get
            Return Me._ConsigneeNumber
        End Get
        Set(ByVal value As String)
            Me._ConsigneeNumber = value
        End Set
    End Property

    Private _ThirdPartyNumber As String
    ' ReSharper disable once ConvertToAutoProperty
    Public Property ThirdPartyNumber() As String
        Get
            Return Me._ThirdPartyNumber
        End Get
        Set(ByVal value As String)
            Me._ThirdPartyNumber = value
        End Set
    End Property

    Private _PaymentType As String
    ' ReSharper disable once ConvertToAutoProperty
    Public Property PaymentType() As String
        Get
            Return Me._PaymentType
        End Get
        Set(ByVal value As String)
            Me._PaymentType = value
        End Set
    End Property

    Private _PaymentOption As String
    ' ReSharper disable once ConvertToAutoProperty
    Public Property PaymentOption() As String
        Get
            Return Me._PaymentOption
        End Get
        Set(ByVal value As String)
            Me._PaymentOption = value
        End Set
    End Property

    ''' <summary>
    ''' Not nullable, unlike the TS in CustomerHAWBRange, so an unset value reads DateTime.MinValue.
    ''' </summary>
    Private _TS As DateTime
    ' ReSharper disable once ConvertToAutoProperty
    Public Property TS() As DateTime
        Get
            Return Me._TS
        End Get
        Set(ByVal value As DateTime)
            Me._TS = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning this does not update RateSheetID, and setting RateSheetID does not load or clear
    ''' it, so the two can disagree unless the caller sets both.
    ''' </summary>
    Private _RateSheet As RateSheet
    Public Property RateSheet() As RateSheet
        Get
            Return Me._RateSheet
        End Get
        Set(ByVal value As RateSheet)
            Me._RateSheet = value
        End Set
    End Property
#End Region
End Class
End Namespace
