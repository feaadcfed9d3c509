Imports System.Runtime.Serialization

Namespace Exceptions
    ''' <summary>
    ''' Base of the express accounting service's own exceptions, so they travel as the framework's
    ''' exceptions do.
    ''' </summary>
    <Serializable()>
    Public Class BaseExpressAccountingException
        Inherits Elsazo.Core.BaseException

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

End Namespace
