' Container type contract in which only ID and Description serialize, because Type has no
' DataMember.
Imports System.Runtime.Serialization

<DataContract()>
Public Class GLHContainersTypes

    <DataMember()>
    Public Property ID As System.Int32

    Public Property Type As String

    <DataMember()>
    Public Property Description As String

End Class
