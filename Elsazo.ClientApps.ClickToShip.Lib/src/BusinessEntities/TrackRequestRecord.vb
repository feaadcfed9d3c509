' Data contract for a track request, carrying a type string and its parameters as one string.
Imports System.Runtime.Serialization

Namespace BusinessEntities

    <DataContract> _
    Public Class TrackRequestRecord

        <DataMember> Public Property Type As String
        <DataMember> Public Property Parameters As String

        Public Sub New()

        End Sub

    End Class

End Namespace
