' Card data marked for data-contract serialization, where each property carrying DataMember is
' written and read through its accessors. Only Last4Digits validates what it receives. Every other
' field is stored exactly as given and keeps its type default until it is assigned.
Imports System.Runtime.Serialization

<DataContract()> _
Public Class WalletCardEntity

    Public Sub New()
        ' Starts as an empty string rather than Nothing, so reading Last4Digits on a freshly
        ' constructed instance returns a usable string.
        _Last4Digits = String.Empty
    End Sub

    Private _Last4Digits As String

    <DataMember()> _
    Public Property Last4Digits() As String
        Get
            Return _Last4Digits
        End Get
        Set(ByVal value As String)
            ' Only the length is checked, so "1234" passes, "12345" throws, and non-digit
            ' characters are still accepted. A Nothing value fails on .Length before this test.
            ' The setter also runs during deserialization.
            If value.Length > 4 Then
                Throw New Exception("Last4Digits exceeds 4 numbers")
            End If
            _Last4Digits = value
        End Set
    End Property

    Private _Name As String
    <DataMember()> _
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property

    Private _ExpiryDate As String
    <DataMember()> _
    Public Property ExpiryDate() As String
        Get
            Return _ExpiryDate
        End Get
        Set(ByVal value As String)
            _ExpiryDate = value
        End Set
    End Property

    Private _Type As Integer
    <DataMember()> _
    Public Property Type() As Integer
        Get
            Return _Type
        End Get
        Set(ByVal value As Integer)
            _Type = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as an Integer, so leading zeros are lost; for example, "012" is held as 12.
    ''' </summary>
    Private _CVV2 As Integer
    <DataMember()> _
    Public Property CVV2() As Integer
        Get
            Return _CVV2
        End Get
        Set(ByVal value As Integer)
            _CVV2 = value
        End Set
    End Property

    Private _SourceID As Integer
    <DataMember()> _
    Public Property SourceID() As Integer
        Get
            Return _SourceID
        End Get
        Set(ByVal value As Integer)
            _SourceID = value
        End Set
    End Property

End Class
