' Describes a category as a serializable data contract made of scalar settings, a link up to its
' ArticleClass and two child collections. Every property is a plain backing-field accessor with no
' checks, so whoever fills the object must keep related values consistent. The class attribute
' keeps object references during data contract serialization. That lets a category and its
' ArticleClass point at each other without endless recursion.
Imports System
Imports System.Collections.Generic
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports Elsazo.Core

<DataContract(IsReference := True)>
Public Class ArticleCategory

    ''' <summary>
    ''' Starts both child collections as empty HashSets so callers can Add straight away; the
    ''' setters below can still replace them with any ICollection, including Nothing.
    ''' </summary>
    Public Sub New()
        ArticleCategoriesOwners = New HashSet(Of ArticleCategoryOwner)
        ArticleSubcategories = New HashSet(Of ArticleSubcategory)
    End Sub

    Private _ID As Integer

    <DataMember> _
    Public Property ID() As Integer
        Get
            Return _ID
        End Get
        Set(value As Integer)
            _ID = value
        End Set
    End Property

    Private _Class As Integer

    ''' <summary>
    ''' Class is bracketed because it is a keyword; this integer is stored independently of the
    ''' ArticleClass property, so setting one does not update the other.
    ''' </summary>
    <DataMember> _
    Public Property [Class] As Integer
        Get
            Return _Class
        End Get
        Set(value As Integer)
            _Class = value
        End Set
    End Property

    Private _CatName As String

    <DataMember> _
    Public Property CatName() As String
        Get
            Return _CatName
        End Get
        Set(value As String)
            _CatName = value
        End Set
    End Property

    Private _Description As String

    <DataMember> _
    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(value As String)
            _Description = value
        End Set
    End Property

    Private _Owners As String

    ''' <summary>
    ''' Owners is a single string kept apart from the ArticleCategoriesOwners collection; neither is
    ''' derived from the other here.
    ''' </summary>
    <DataMember> _
    Public Property Owners() As String
        Get
            Return _Owners
        End Get
        Set(value As String)
            _Owners = value
        End Set
    End Property

    Private _AvailableToOwnersOnly As Boolean

    ''' <summary>
    ''' This flag is only stored; nothing in this class restricts access based on it.
    ''' </summary>
    <DataMember> _
    Public Property AvailableToOwnersOnly() As Boolean
        Get
            Return _AvailableToOwnersOnly
        End Get
        Set(value As Boolean)
            _AvailableToOwnersOnly = value
        End Set
    End Property

    Private _OldID As Global.System.Nullable(Of Integer)

    ''' <summary>
    ''' Nullable, so HasValue stays False until a value is assigned, which separates no value from
    ''' zero.
    ''' </summary>
    <DataMember> _
    Public Property OldID() As Global.System.Nullable(Of Integer)
        Get
            Return _OldID
        End Get
        Set(value As Global.System.Nullable(Of Integer))
            _OldID = value
        End Set
    End Property

    Private _ShowLink As Boolean

    <DataMember> _
    Public Property ShowLink() As Boolean
        Get
            Return _ShowLink
        End Get
        Set(value As Boolean)
            _ShowLink = value
        End Set
    End Property

    Private _NotifyMe As Boolean

    <DataMember> _
    Public Property NotifyMe() As Boolean
        Get
            Return _NotifyMe
        End Get
        Set(value As Boolean)
            _NotifyMe = value
        End Set
    End Property

    Private _Featured As Boolean

    <DataMember> _
    Public Property Featured() As Boolean
        Get
            Return _Featured
        End Get
        Set(value As Boolean)
            _Featured = value
        End Set
    End Property

    Private _Ts As DateTime

    ''' <summary>
    ''' Not set by the constructor, so an unassigned Ts reads as DateTime.MinValue.
    ''' </summary>
    <DataMember> _
    Public Property Ts() As DateTime
        Get
            Return _Ts
        End Get
        Set(value As DateTime)
            _Ts = value
        End Set
    End Property


    Private _ArticleClass As ArticleClass

    ''' <summary>
    ''' Together with ArticleClass.ArticlesCategories this forms a two-way link that the
    ''' reference-preserving contract can serialize.
    ''' </summary>
    <DataMember> _
    Public Overridable Property ArticleClass() As ArticleClass
        Get
            Return _ArticleClass
        End Get
        Set(value As ArticleClass)
            _ArticleClass = value
        End Set
    End Property

    Private _ArticleCategoriesOwners As ICollection(Of ArticleCategoryOwner)

    <DataMember> _
    Public Overridable Property ArticleCategoriesOwners() As ICollection(Of ArticleCategoryOwner)
        Get
            Return _ArticleCategoriesOwners
        End Get
        Set(value As ICollection(Of ArticleCategoryOwner))
            _ArticleCategoriesOwners = value
        End Set
    End Property

    Private _ArticleSubcategories As ICollection(Of ArticleSubcategory)

    <DataMember> _
    Public Overridable Property ArticleSubcategories() As ICollection(Of ArticleSubcategory)
        Get
            Return _ArticleSubcategories
        End Get
        Set(value As ICollection(Of ArticleSubcategory))
            _ArticleSubcategories = value
        End Set
    End Property

End Class
