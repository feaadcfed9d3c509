' Two serializable measurement types, each pairing a free-text unit with a Double amount; no
' conversion or validation happens here.
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

Namespace BusinessEntities

    <DataContract()> _
    Public Class Volume

#Region " Properties "

        <DataMember()> _
        Public Property Unit() As String

        ''' <summary>
        ''' A member missing from incoming data deserializes to 0, which cannot be told apart from a
        ''' real zero.
        ''' </summary>
        <DataMember()> _
        Public Property Value() As Double

#End Region

    End Class

    <DataContract()> _
    Public Class Weight

#Region " Properties "

        <DataMember()> _
        Public Property Unit() As String

        <DataMember()> _
        Public Property Value() As Double

#End Region

    End Class

End Namespace
