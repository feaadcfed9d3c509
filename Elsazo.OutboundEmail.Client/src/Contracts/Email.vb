' Serializable outbound message: the sender, the To, Cc and Bcc address lists, the subject, a body
' with an HTML flag, attachments, embedded files, a transfer-encoding name, a certificate flag and
' two free reference strings. Every property is a plain get/set pair over a private backing field
' with no checks, so any combination can be built, including one with no recipients. Data-contract
' deserialization does not run constructors, so members missing from incoming data come back as
' Nothing, not as the defaults set below. PPrepareEmailRecord copies an instance of this class
' field by field.
Namespace Contracts
<Runtime.Serialization.DataContract()> _
Public Class Email
    ''' <summary>
    ''' The sender and every collection start as Nothing rather than empty, so readers must test for
    ''' Nothing before enumerating. Strings start empty and both flags start False.
    ''' </summary>
    Public Sub New()
        _Sender = Nothing
        _ToAddresses = Nothing
        _CcAddresses = Nothing
        _BccAddresses = Nothing
        _Subject = String.Empty
        _IsHTML = False
        _Body = String.Empty
        _Attachments = Nothing
        _EmbeddedFileList = Nothing
        _ContentTransferEncoding = String.Empty

        _RequireCertificate = False
        _Reference1 = String.Empty
        _Reference2 = String.Empty

    End Sub
    ''' <summary>
    ''' Assigns every argument as given. Attachments is typed as List here but stored as
    ''' IEnumerable, so the getter returns that same list object. The other sequences are kept as
    ''' passed, and a lazy query passed in is re-evaluated on each enumeration.
    ''' </summary>
    Public Sub New(ByVal Sender As Address, ByVal ToAddresses As IEnumerable(Of Address), ByVal CcAddresses As IEnumerable(Of Address), ByVal BccAddresses As IEnumerable(Of Address), _
                   ByVal Subject As String, ByVal IsHTML As Boolean, ByVal Body As String, ByVal Attachments As List(Of Attachment), ByVal EmbeddedFileList As IEnumerable(Of EmbeddedFileEntity), ByVal ContentTransferEncoding As String,
                    ByVal RequireCertificate As Boolean, _
                    ByVal Reference1 As String, ByVal Reference2 As String)
        _Sender = Sender
        _ToAddresses = ToAddresses
        _CcAddresses = CcAddresses
        _BccAddresses = BccAddresses
        _Subject = Subject
        _IsHTML = IsHTML
        _Body = Body
        _Attachments = Attachments
        _EmbeddedFileList = EmbeddedFileList
        _ContentTransferEncoding = ContentTransferEncoding

        _RequireCertificate = RequireCertificate
        _Reference1 = Reference1
        _Reference2 = Reference2
    End Sub
    Private _Sender As Address
    <System.Runtime.Serialization.DataMember()> _
    Public Property Sender() As Address
        Get
            Return _Sender
        End Get
        Set(ByVal value As Address)
            _Sender = value
        End Set
    End Property
    ''' <summary>
    ''' Plain To recipients. The value may be Nothing or empty, and nothing here requires at least
    ''' one recipient.
    ''' </summary>
    Private _ToAddresses As IEnumerable(Of Address)
    <System.Runtime.Serialization.DataMember()> _
    Public Property ToAddresses() As IEnumerable(Of Address)
        Get
            Return _ToAddresses
        End Get
        Set(ByVal value As IEnumerable(Of Address))
            _ToAddresses = value
        End Set
    End Property
    Private _CcAddresses As IEnumerable(Of Address)
    <System.Runtime.Serialization.DataMember()> _
    Public Property CcAddresses() As IEnumerable(Of Address)
        Get
            Return _CcAddresses
        End Get
        Set(ByVal value As IEnumerable(Of Address))
            _CcAddresses = value
        End Set
    End Property
    Private _BccAddresses As IEnumerable(Of Address)
    <System.Runtime.Serialization.DataMember()> _
    Public Property BccAddresses() As IEnumerable(Of Address)
        Get
            Return _BccAddresses
        End Get
        Set(ByVal value As IEnumerable(Of Address))
            _BccAddresses = value
        End Set
    End Property
    Private _Subject As String
    <System.Runtime.Serialization.DataMember()> _
    Public Property Subject() As String
        Get
            Return _Subject
        End Get
        Set(ByVal value As String)
            _Subject = value
        End Set
    End Property
    ''' <summary>
    ''' Only a flag: Body is stored unchanged whether this is True or False.
    ''' </summary>
    Private _IsHTML As Boolean
    <System.Runtime.Serialization.DataMember()> _
    Public Property IsHTML() As Boolean
        Get
            Return _IsHTML
        End Get
        Set(ByVal value As Boolean)
            _IsHTML = value
        End Set
    End Property
    Private _Body As String
    <System.Runtime.Serialization.DataMember()> _
    Public Property Body() As String
        Get
            Return _Body
        End Get
        Set(ByVal value As String)
            _Body = value
        End Set
    End Property
    Private _Attachments As IEnumerable(Of Attachment)
    <System.Runtime.Serialization.DataMember()> _
    Public Property Attachments() As IEnumerable(Of Attachment)
        Get
            Return _Attachments
        End Get
        Set(ByVal value As IEnumerable(Of Attachment))
            _Attachments = value
        End Set
    End Property
    ''' <summary>
    ''' Inline files, each carrying a content ID and a MIME type, kept separate from Attachments.
    ''' </summary>
    Private _EmbeddedFileList As IEnumerable(Of EmbeddedFileEntity)
    <System.Runtime.Serialization.DataMember()> _
    Public Property EmbeddedFileList() As IEnumerable(Of EmbeddedFileEntity)
        Get
            Return _EmbeddedFileList
        End Get
        Set(ByVal value As IEnumerable(Of EmbeddedFileEntity))
            _EmbeddedFileList = value
        End Set
    End Property
    ''' <summary>
    ''' Free-form encoding name. No value is checked or parsed here, and the default is an empty
    ''' string.
    ''' </summary>
    Private _ContentTransferEncoding As String
    <System.Runtime.Serialization.DataMember()> _
    Public Property ContentTransferEncoding() As String
        Get
            Return _ContentTransferEncoding
        End Get
        Set(ByVal value As String)
            _ContentTransferEncoding = value
        End Set
    End Property
    ''' <summary>
    ''' Boolean flag only. It is stored and copied with no effect inside these contract classes.
    ''' </summary>
    Private _RequireCertificate As Boolean
    <System.Runtime.Serialization.DataMember()> _
    Public Property RequireCertificate() As Boolean
        Get
            Return _RequireCertificate
        End Get
        Set(ByVal value As Boolean)
            _RequireCertificate = value
        End Set
    End Property
    ''' <summary>
    ''' Reference1 and Reference2 are opaque strings that PPrepareEmailRecord copies through
    ''' unchanged, and nothing here gives them a meaning.
    ''' </summary>
    Private _Reference1 As String
    <System.Runtime.Serialization.DataMember()> _
    Public Property Reference1() As String
        Get
            Return _Reference1
        End Get
        Set(ByVal value As String)
            _Reference1 = value
        End Set
    End Property
    Private _Reference2 As String
    <System.Runtime.Serialization.DataMember()> _
    Public Property Reference2() As String
        Get
            Return _Reference2
        End Get
        Set(ByVal value As String)
            _Reference2 = value
        End Set
    End Property

End Class
End Namespace
