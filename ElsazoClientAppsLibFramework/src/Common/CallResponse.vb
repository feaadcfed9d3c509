Imports System.Runtime.Serialization

Namespace Common.Contracts

    ''' <summary>
    ''' What each operation of the ClickToShip web service returns: Result, with Description and
    ''' AdditionalData.
    ''' </summary>
    <DataContract()> _
    Public Class CallResponse
        Inherits Elsazo.Core.CallResponse

        Public Sub New()
        End Sub

        Public Sub New(ByVal Result As Boolean, Optional ByVal Status As Integer = 0, Optional ByVal Description As String = "", Optional ByVal AdditionalData As String = "")
            MyBase.New(Result, Status, Description, AdditionalData)
        End Sub

    End Class

End Namespace
