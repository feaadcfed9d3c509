' Carries a caller's credentials, account identity, pack identifier and source code as a
' serializable data contract. Every property simply reads and writes its own private field, with
' no validation, defaults or cross-field rules, so consumers see exactly what the sender supplied.
Imports System.Runtime.Serialization

Namespace BusinessEntities
    ''' <summary>
    ''' DataContractSerializer only exchanges members marked DataMember. Here all nine properties
    ''' are marked, so every field travels, and the serialized member names match the property
    ''' names.
    ''' </summary>
    <DataContract()> Public Class ClientInfo

#Region "Members"

        ''' <summary>
        ''' String fields start as Nothing, not as an empty string, until a setter or the
        ''' deserializer assigns them. Test them with String.IsNullOrEmpty rather than comparing
        ''' them to an empty string.
        ''' </summary>
        Private _UserName As String
        Private _Password As String
        Private _Version As String
        Private _AccountNumber As String
        Private _AccountPin As String
        Private _AccountEntity As String
        Private _AccountCountryCode As String
        Private _PackGUID As String
        Private _Source As Integer

#End Region

#Region "Properties"

        <DataMember()> Public Property UserName() As String
            Get
                Return _UserName
            End Get
            Set(ByVal value As String)
                _UserName = value
            End Set
        End Property

        <DataMember()> Public Property Password() As String
            Get
                Return _Password
            End Get
            Set(ByVal value As String)
                _Password = value
            End Set
        End Property

        <DataMember()> Public Property Version() As String
            Get
                Return _Version
            End Get
            Set(ByVal value As String)
                _Version = value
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

        <DataMember()> Public Property AccountPin() As String
            Get
                Return _AccountPin
            End Get
            Set(ByVal value As String)
                _AccountPin = value
            End Set
        End Property

        <DataMember()> Public Property AccountEntity() As String
            Get
                Return _AccountEntity
            End Get
            Set(ByVal value As String)
                _AccountEntity = value
            End Set
        End Property

        <DataMember()> Public Property AccountCountryCode() As String
            Get
                Return _AccountCountryCode
            End Get
            Set(ByVal value As String)
                _AccountCountryCode = value
            End Set
        End Property

        ''' <summary>
        ''' Held as plain text; nothing here checks that the value parses as a Guid, so malformed or
        ''' empty values pass through unchanged.
        ''' </summary>
        <DataMember()> Public Property PackGUID() As String
            Get
                Return _PackGUID
            End Get
            Set(ByVal value As String)
                _PackGUID = value
            End Set
        End Property

        ''' <summary>
        ''' An Integer with no range check; it reads as 0 when it is never set or when the sender
        ''' omits it.
        ''' </summary>
        <DataMember()> Public Property Source() As Integer
            Get
                Return _Source
            End Get
            Set(ByVal value As Integer)
                _Source = value
            End Set
        End Property

#End Region

    End Class

End Namespace
