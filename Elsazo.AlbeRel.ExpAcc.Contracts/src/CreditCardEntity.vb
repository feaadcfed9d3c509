' Holds one card's details as a data contract: every public property carries DataMember, so
' DataContractSerializer reads and writes all five values under the property names and leaves out
' the private backing fields. No property checks or converts its input.
Imports System.Runtime.Serialization

<DataContract()> _
Public Class CreditCardEntity
    Private _Number As String
    <DataMember()> _
    Public Property Number() As String
        Get
            Return _Number
        End Get
        Set(ByVal value As String)
            _Number = value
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

    ''' <summary>
    ''' Stored as free text, so no date format or range is enforced here.
    ''' </summary>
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

    ''' <summary>
    ''' Plain Integer with no enumeration behind it, so any value is accepted, and an unset card
    ''' reads 0.
    ''' </summary>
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

    Private _CVV2 As String
    <DataMember()> _
    Public Property CVV2() As String
        Get
            Return _CVV2
        End Get
        Set(ByVal value As String)
            _CVV2 = value
        End Set
    End Property
End Class
