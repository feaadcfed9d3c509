''' <summary>
''' Elsazo.Core.SearchOptions under the name the client programs use.
''' </summary>
Public Class SearchOptions
    Inherits Elsazo.Core.SearchOptions

    Public Sub New()
    End Sub

    ''' <summary>
    ''' One filter: MemberName equals FilterFor.
    ''' </summary>
    Public Sub New(ByVal MemberName As String, ByVal FilterFor As Object)
        MyBase.New(MemberName, FilterFor)
    End Sub

End Class
