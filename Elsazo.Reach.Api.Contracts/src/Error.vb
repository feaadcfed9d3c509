Imports System.Runtime.Serialization

''' <summary>
''' The error body the Reach API sends back with a failed response: a code and its message.
''' Bracketed because Error is a Visual Basic keyword.
''' </summary>
<DataContract()>
Public Class [Error]

    <DataMember()>
    Public Property Code As String

    <DataMember()>
    Public Property Message As String

End Class
