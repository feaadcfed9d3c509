Imports System.Runtime.Serialization

Namespace BusinessEntities

    ''' <summary>
    ''' Container for single row where columns based on "NewAccountRegister" table
    ''' </summary>
    <DataContract> _
    Public Class RegisteredAccountSettingsRecord

        <DataMember> Public Property Number As String = String.Empty
        <DataMember> Public Property Entity As String = String.Empty
        <DataMember> Public Property CountryCode As String = String.Empty

        ''' <summary>
        ''' Starts empty for records built in code. DataContractSerializer skips initializers, so a
        ''' deserialized record has Nothing here if the member was absent.
        ''' </summary>
        <DataMember> Public Property Settings As New Dictionary(Of String, String)

        ''' <summary>
        ''' We need empty constructor for service objects, otherwise it will not serialize
        ''' </summary>
        Public Sub New()
        End Sub

    End Class

End Namespace
