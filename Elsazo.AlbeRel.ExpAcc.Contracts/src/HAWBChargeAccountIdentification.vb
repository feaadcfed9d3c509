''' <summary>
''' Declared in Elsazo.AlbeRel.ExpAcc.Contracts rather than the Entities namespace, so callers need
''' that namespace imported.
''' </summary>
Public Class HAWBChargeAccountIdentification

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

    ''' <summary>
    ''' ChargingEntity and AffectedEntity are free strings, with no check against each other or
    ''' against PaymentType.
    ''' </summary>
    Private _ChargingEntity As String
    ' ReSharper disable once ConvertToAutoProperty
    Public Property ChargingEntity() As String
        Get
            Return Me._ChargingEntity
        End Get
        Set(ByVal value As String)
            Me._ChargingEntity = value
        End Set
    End Property

    Private _AffectedEntity As String
    ' ReSharper disable once ConvertToAutoProperty
    Public Property AffectedEntity() As String
        Get
            Return Me._AffectedEntity
        End Get
        Set(ByVal value As String)
            Me._AffectedEntity = value
        End Set
    End Property

    ''' <summary>
    ''' Int32 defaults to 0, so an unset AccountID cannot be told apart from an account with ID 0.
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
#End Region
End Class
