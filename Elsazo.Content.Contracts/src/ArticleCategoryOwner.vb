' Carries one owner entry for a category: an integer ID, the category's CatID and string UserID,
' Name and Entity values, all plain accessors with no checks.
Imports System
Imports System.Xml.Serialization
Imports Elsazo.Core

Public Class ArticleCategoryOwner

    Private _ID As Integer

    Public Property ID() As Integer
        Get
            Return _ID
        End Get
        Set(value As Integer)
            _ID = value
        End Set
    End Property

    Private _CatID As Integer

    ''' <summary>
    ''' CatID is a bare integer; nothing here ties it to an ArticleCategory object or verifies that
    ''' one exists.
    ''' </summary>
    Public Property CatID() As Integer
        Get
            Return _CatID
        End Get
        Set(value As Integer)
            _CatID = value
        End Set
    End Property

    Private _UserID As String

    ''' <summary>
    ''' UserID is held as a string rather than as an integer like the other keys.
    ''' </summary>
    Public Property UserID() As String
        Get
            Return _UserID
        End Get
        Set(value As String)
            _UserID = value
        End Set
    End Property

    Private _Name As String

    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(value As String)
            _Name = value
        End Set
    End Property

    Private _Entity As String

    Public Property Entity() As String
        Get
            Return _Entity
        End Get
        Set(value As String)
            _Entity = value
        End Set
    End Property

End Class
