' Serializable pair of a mail address and its display text, used inside Email for the sender and
' for each entry of the To, Cc and Bcc lists.
Namespace Contracts
<Runtime.Serialization.DataContract()> _
Public Class Address
    ''' <summary>
    ''' Both fields start as empty strings, so a fresh instance returns empty text rather than
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        _EmailAddress = String.Empty
        _DisplayText = String.Empty
    End Sub
    ''' <summary>
    ''' Stores both arguments as given, with no trimming or format check, and Nothing is accepted.
    ''' </summary>
    Public Sub New(ByVal EmailAddress As String, ByVal DisplayText As String)
        _EmailAddress = EmailAddress
        _DisplayText = DisplayText
    End Sub
    Private _EmailAddress As String
    <System.Runtime.Serialization.DataMember()> _
    Public Property EmailAddress() As String
        Get
            Return _EmailAddress
        End Get
        Set(ByVal value As String)
            _EmailAddress = value
        End Set
    End Property
    Private _DisplayText As String
    <System.Runtime.Serialization.DataMember()> _
    Public Property DisplayText() As String
        Get
            Return _DisplayText
        End Get
        Set(ByVal value As String)
            _DisplayText = value
        End Set
    End Property
End Class
End Namespace
