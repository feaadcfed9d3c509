''' <summary>
''' Flat result shape pairing a count with a creator's identifier, name fields and entity, without
''' navigation properties.
''' </summary>
Public Class ArticleTopContributor
    Public Property Count() As Integer

    Public Property CreatedBy() As String

    Public Property FirstName() As String

    Public Property LastName() As String

    Public Property Entity() As String


    ''' <summary>
    ''' Explicit backing field with no extra logic; reads Guid.Empty until set.
    ''' </summary>
    Private _GUID As Guid
    Public Property GUID() As Guid
        Get
            Return _GUID
        End Get
        Set(ByVal value As Guid)
            _GUID = value
        End Set
    End Property

End Class
