' Serializable inline file for an email: raw bytes, a content ID string, and a
' System.Net.Mime.ContentType object that describes the media type.
Imports System.Net.Mime

Namespace Contracts
<Runtime.Serialization.DataContract()> _
Public Class EmbeddedFileEntity
    ''' <summary>
    ''' Only ContentID starts empty. The content bytes and ContentType stay Nothing until they are
    ''' set.
    ''' </summary>
    Public Sub New()
        _EmbeddedContent = Nothing
        _ContentID = String.Empty
        _ContentType = Nothing

    End Sub

    ''' <summary>
    ''' Keeps references to the given byte array and ContentType object rather than copying them, so
    ''' mutating either one afterwards alters this entity.
    ''' </summary>
    Public Sub New(ByVal EmbeddedContent As Byte(), ByVal ContentID As String, ByVal ContentType As ContentType)
        _EmbeddedContent = EmbeddedContent
        _ContentID = ContentID
        _ContentType = ContentType

    End Sub
    Private _EmbeddedContent As Byte()
    <System.Runtime.Serialization.DataMember()> _
    Public Property EmbeddedContent() As Byte()
        Get
            Return _EmbeddedContent
        End Get
        Set(ByVal value As Byte())
            _EmbeddedContent = value
        End Set
    End Property

    ''' <summary>
    ''' Typed as the framework ContentType class rather than as a plain string.
    ''' </summary>
    Private _ContentType As ContentType
    <System.Runtime.Serialization.DataMember()> _
    Public Property ContentType() As ContentType
        Get
            Return _ContentType
        End Get
        Set(ByVal value As ContentType)
            _ContentType = value
        End Set
    End Property

    Private _ContentID As String
    <System.Runtime.Serialization.DataMember()> _
    Public Property ContentID() As String
        Get
            Return _ContentID
        End Get
        Set(ByVal value As String)
            _ContentID = value
        End Set
    End Property

End Class
End Namespace
