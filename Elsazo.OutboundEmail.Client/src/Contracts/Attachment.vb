' Serializable named file payload: a file name plus its raw bytes, carried in the Attachments
' sequence of Email.
Namespace Contracts
<Runtime.Serialization.DataContract()> _
Public Class Attachment
    ''' <summary>
    ''' Only the name starts empty, and the contents stay Nothing until they are set.
    ''' </summary>
    Public Sub New()
        _FileName = String.Empty
        _FileContents = Nothing
    End Sub
    ''' <summary>
    ''' Keeps a reference to the caller's byte array, so later changes to that array show through
    ''' FileContents.
    ''' </summary>
    Public Sub New(ByVal FileName As String, ByVal FileContents As Byte())
        _FileName = FileName
        _FileContents = FileContents
    End Sub
    Private _FileName As String
    <System.Runtime.Serialization.DataMember()> _
    Public Property FileName() As String
        Get
            Return _FileName
        End Get
        Set(ByVal value As String)
            _FileName = value
        End Set
    End Property
    Private _FileContents As Byte()
    <System.Runtime.Serialization.DataMember()> _
    Public Property FileContents() As Byte()
        Get
            Return _FileContents
        End Get
        Set(ByVal value As Byte())
            _FileContents = value
        End Set
    End Property
End Class
End Namespace
