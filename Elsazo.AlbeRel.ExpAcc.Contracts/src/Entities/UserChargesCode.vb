' Links a user to a product group and a charge code and adds MaximumSearchableRecords. All of
' these are plain get/set fields with no checks.
Imports Elsazo.Core.ComponentModel

Namespace Entities
Public Class UserChargesCode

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

    ''' <summary>
    ''' UserID is a String while ID is an Int32. They are separate values, and UserID is not taken
    ''' from User.
    ''' </summary>
    Private _UserID As String
    ' ReSharper disable once ConvertToAutoProperty
    Public Property UserID() As String
        Get
            Return Me._UserID
        End Get
        Set(ByVal value As String)
            Me._UserID = value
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

    ''' <summary>
    ''' Any Int32 is stored as given, including 0 and negative values. An unset instance reads 0, so
    ''' code that reads this must decide what 0 means.
    ''' </summary>
    Private _MaximumSearchableRecords As Int32
    ' ReSharper disable once ConvertToAutoProperty
    Public Property MaximumSearchableRecords() As Int32
        Get
            Return Me._MaximumSearchableRecords
        End Get
        Set(ByVal value As Int32)
            Me._MaximumSearchableRecords = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning User does not update UserID, and setting UserID does not load User, so callers
    ''' must keep the two consistent.
    ''' </summary>
    Private _User As ExpAccUser
    Public Property User() As ExpAccUser
        Get
            Return Me._User
        End Get
        Set(ByVal value As ExpAccUser)
            Me._User = value
        End Set
    End Property
#End Region
End Class
End Namespace
