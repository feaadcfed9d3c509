' Describes an article class as a serializable data contract holding display settings, optional
' template GUIDs and the categories that belong to it. The reference-preserving contract matches
' ArticleCategory, whose ArticleClass property points back here, so the pair can be serialized as
' a graph. All accessors store values exactly as given.
Imports System
Imports System.Collections.Generic
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports Elsazo.Core

<DataContract(IsReference:=True)> _
Public Class ArticleClass

    ''' <summary>
    ''' Starts ArticlesCategories as an empty HashSet so categories can be added without a null
    ''' check.
    ''' </summary>
    Public Sub New()
        ArticlesCategories = New HashSet(Of ArticleCategory)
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

    Private _ClassName As String

    <DataMember> Public Property ClassName() As String
        Get
            Return _ClassName
        End Get
        Set(value As String)
            _ClassName = value
        End Set
    End Property

    Private _Sorting As String

    ''' <summary>
    ''' Sorting is free text; nothing here limits which values it may hold.
    ''' </summary>
    <DataMember> Public Property Sorting() As String
        Get
            Return _Sorting
        End Get
        Set(value As String)
            _Sorting = value
        End Set
    End Property

    Private _ItemsToShow As Integer

    ''' <summary>
    ''' No range check, so zero or negative counts are accepted as set.
    ''' </summary>
    <DataMember> Public Property ItemsToShow() As Integer
        Get
            Return _ItemsToShow
        End Get
        Set(value As Integer)
            _ItemsToShow = value
        End Set
    End Property

    Private _EmailTemplateGUID As Global.System.Nullable(Of System.Guid)

    ''' <summary>
    ''' Each of these three template GUIDs is nullable, so an unassigned one reads as Nothing rather
    ''' than as a placeholder GUID.
    ''' </summary>
    <DataMember> _
    Public Property EmailTemplateGUID() As Global.System.Nullable(Of System.Guid)
        Get
            Return _EmailTemplateGUID
        End Get
        Set(value As Global.System.Nullable(Of System.Guid))
            _EmailTemplateGUID = value
        End Set
    End Property

    Private _ArticleNotificationTemplate As Global.System.Nullable(Of System.Guid)

    <DataMember> _
    Public Property ArticleNotificationTemplate() As Global.System.Nullable(Of System.Guid)
        Get
            Return _ArticleNotificationTemplate
        End Get
        Set(value As Global.System.Nullable(Of System.Guid))
            _ArticleNotificationTemplate = value
        End Set
    End Property

    Private _DiscussionNotificationTemplate As Global.System.Nullable(Of Global.System.Guid)

    <DataMember> _
    Public Property DiscussionNotificationTemplate() As Global.System.Nullable(Of Global.System.Guid)
        Get
            Return _DiscussionNotificationTemplate
        End Get
        Set(value As Global.System.Nullable(Of Global.System.Guid))
            _DiscussionNotificationTemplate = value
        End Set
    End Property

    Private _CustomerViewURL As String

    ''' <summary>
    ''' Stored as a plain string; it is not parsed or checked as a URL.
    ''' </summary>
    <DataMember> _
    Public Property CustomerViewURL() As String
        Get
            Return _CustomerViewURL
        End Get
        Set(value As String)
            _CustomerViewURL = value
        End Set
    End Property

    Private _ArticlesCategories As ICollection(Of ArticleCategory)

    ''' <summary>
    ''' Overridable like the other navigation properties; the setter accepts any ICollection,
    ''' replacing the HashSet from the constructor.
    ''' </summary>
    <DataMember> _
    Public Overridable Property ArticlesCategories() As ICollection(Of ArticleCategory)
        Get
            Return _ArticlesCategories
        End Get
        Set(value As ICollection(Of ArticleCategory))
            _ArticlesCategories = value
        End Set
    End Property

End Class
