''' <summary>
''' Pairs an article's Subject and GUID with an integer NoOfHits count; the count is stored as set,
''' with no check against negative values, and nothing here computes or increments it.
''' </summary>
Public Class TopArticleHits
    Private _Subject As String

    Public Property Subject() As String
        Set(value As String)
            _Subject = value
        End Set
        Get
            Return _Subject
        End Get
    End Property

    Private _NoOfHits As Integer

    Public Property NoOfHits() As Integer
        Set(value As Integer)
            _NoOfHits = value
        End Set
        Get
            Return _NoOfHits
        End Get
    End Property

    Private _GUID As Guid
    Public Property GUID() As Guid
        Get
            Return Me._GUID
        End Get
        Set(value As Guid)
            Me._GUID = value
        End Set
    End Property
End Class
