' Data contract carrying a client's registration Guid, integer application version, entity and
' Windows version string, each serialized as a DataMember.
Imports System.Runtime.Serialization


Namespace BusinessEntities

    <DataContract>
    Public Class ClientInfo

        <DataMember>
        Public Property RegistrationGuid As Guid

        <DataMember>
        Public Property ApplicationVersion As Int32

        <DataMember>
        Public Property Entity As String

        <DataMember>
        Public Property OSWindowsVersion As String

        Public Sub New()

        End Sub

    End Class


End Namespace
