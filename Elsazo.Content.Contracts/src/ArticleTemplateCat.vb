' Pairs a category name with a GUID, both plain settable values with no checks; the GUID is
' non-nullable and starts as the default Guid.
Imports System

Public Class ArticleTemplateCat

    Private _GUID As Guid
    Public Property GUID() As Guid
        Get
            Return Me._GUID
        End Get
        Set(value As Guid)
            Me._GUID = value
        End Set
    End Property

    Private _CatName As String

    Public Property CatName() As String
        Get
            Return _CatName
        End Get
        Set(value As String)
            _CatName = value
        End Set
    End Property

End Class
