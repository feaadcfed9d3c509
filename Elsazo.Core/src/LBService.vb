Imports System.Environment
Imports System.Runtime.CompilerServices

''' <summary>
''' For usage by load balancing mechanism.
''' </summary>
Public Class LBService
    Implements ILBService

    Public Function GetCurrentHost() As String Implements ILBService.GetCurrentHost
        Return MachineName
    End Function

End Class
