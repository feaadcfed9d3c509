Namespace Common

    ''' <summary>
    ''' Elsazo.Core.BaseProcess under the name the client programs use: Validate, then Process.
    ''' </summary>
    Public MustInherit Class BaseProcess
        Inherits Elsazo.Core.BaseProcess
    End Class

End Namespace
