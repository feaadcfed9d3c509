' Data contract for one news item with a title, body and hyperlink, all serialized as DataMembers.
Imports System.Runtime.Serialization

Namespace BusinessEntities
    <DataContract> _
    Public Class NewsRecord
        <DataMember> Public Property Title As String
        <DataMember> Public Property Body As String
        <DataMember> Public Property Hyperlink As String

        Public Sub New()
        End Sub
    End Class
End Namespace
