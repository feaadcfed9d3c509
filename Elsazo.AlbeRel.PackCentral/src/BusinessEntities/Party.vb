' Describes one party as a data contract: two free references, an account number, a nested Address
' and Contact, and two notification flags. The nested objects are held by reference and serialized
' as child contracts. No property validates its input or creates a default, so PartyAddress and
' Contact stay Nothing until they are assigned.
Imports System.Runtime.Serialization

Namespace BusinessEntities
    <DataContract()> Public Class Party

#Region "Members"

        Private _Reference1 As String
        Private _Reference2 As String
        Private _AccountNumber As String
        Private _PartyAddress As Address
        Private _Contact As Contact
        Private _NotifyOnShipping As Boolean
        Private _NotifyOnDelivery As Boolean

#End Region

#Region "Properties"

        <DataMember()> Public Property Reference1() As String
            Get
                Return _Reference1
            End Get
            Set(ByVal value As String)
                _Reference1 = value
            End Set
        End Property

        <DataMember()> Public Property Reference2() As String
            Get
                Return _Reference2
            End Get
            Set(ByVal value As String)
                _Reference2 = value
            End Set
        End Property

        <DataMember()> Public Property AccountNumber() As String
            Get
                Return _AccountNumber
            End Get
            Set(ByVal value As String)
                _AccountNumber = value
            End Set
        End Property

        <DataMember()> Public Property PartyAddress() As Address
            Get
                Return _PartyAddress
            End Get
            Set(ByVal value As Address)
                _PartyAddress = value
            End Set
        End Property

        ''' <summary>
        ''' Contact is a class, so the setter stores the caller's object itself. Later changes made
        ''' through that reference are visible through this Party.
        ''' </summary>
        <DataMember()> Public Property Contact() As Contact
            Get
                Return _Contact
            End Get
            Set(ByVal value As Contact)
                _Contact = value
            End Set
        End Property

        ''' <summary>
        ''' Both notify flags default to False when unset or when the sender omits them.
        ''' </summary>
        <DataMember()> Public Property NotifyOnShipping() As Boolean
            Get
                Return _NotifyOnShipping
            End Get
            Set(ByVal value As Boolean)
                _NotifyOnShipping = value
            End Set
        End Property

        <DataMember()> Public Property NotifyOnDelivery() As Boolean
            Get
                Return _NotifyOnDelivery
            End Get
            Set(ByVal value As Boolean)
                _NotifyOnDelivery = value
            End Set
        End Property

#End Region

    End Class

End Namespace
