Imports System.Runtime.Serialization

Namespace BasicExceptions
''' <summary>
''' A lookup that must find one item found several.
''' </summary>
<Serializable()> _
Public Class SingleItemExpectedException
    Inherits BaseException

    Public Sub New()
        MyBase.New("A single item was expected, but more than one was found.")
    End Sub

    Public Sub New(ByVal Message As String)
        MyBase.New(Message)
    End Sub

    Protected Sub New(ByVal si As SerializationInfo, ByVal sc As StreamingContext)
        MyBase.New(si, sc)
    End Sub
End Class
End Namespace
