' Represents a code and message pair exchanged as a data contract, built either empty or from
' given values.
Imports System.Runtime.Serialization

Namespace BusinessEntities
    <DataContract()> Public Class Notification
#Region "Fields"
        Private _Code As String
        Private _Message As String
#End Region

#Region " Properties "
        <DataMember()> _
        Public Property Code() As String
            Get
                Return _Code
            End Get
            Set(ByVal value As String)
                _Code = value
            End Set
        End Property

        <DataMember()> _
        Public Property Message() As String
            Get
                Return _Message
            End Get
            Set(ByVal value As String)
                _Message = value
            End Set
        End Property
#End Region

#Region " Constructor "
        ''' <summary>
        ''' Sets both fields to empty strings, so a newly built instance never returns Nothing.
        ''' DataContractSerializer does not run constructors when deserializing, so omitted members
        ''' still arrive as Nothing.
        ''' </summary>
        Public Sub New()
            _Code = String.Empty
            _Message = String.Empty
        End Sub

        ''' <summary>
        ''' Stores the arguments exactly as passed, including Nothing.
        ''' </summary>
        Public Sub New(ByVal Code As String, ByVal Message As String)
            _Code = Code
            _Message = Message
        End Sub
#End Region

    End Class

End Namespace
