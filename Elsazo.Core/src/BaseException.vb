Imports System.Runtime.Serialization

''' <summary>
''' Base of the framework's own exceptions. BaseProcess logs these as warnings, any other
''' exception as an error.
''' </summary>
<Serializable()> _
Public Class BaseException
    Inherits Exception

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal Message As String)
        MyBase.New(Message)
    End Sub

    Protected Sub New(ByVal si As SerializationInfo, ByVal sc As StreamingContext)
        MyBase.New(si, sc)
    End Sub
End Class
