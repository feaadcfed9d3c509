' Stand-in for Marshal.FinalReleaseComObject as 015 calls it on the central components' stand-ins, which are no COM objects (Mono's Marshal refuses them). It lives in 015's own namespace, where the name is found before the files' Imports.

Namespace Global.Elsazo.ClientApps.ClickToShip.WebServices

    Public NotInheritable Class Marshal

        ''' <summary>
        ''' A COM object (and Nothing) goes to the framework's Marshal as before; a managed stand-in
        ''' holds no COM reference, so nothing is left to release and the count is 0.
        ''' </summary>
        Public Shared Function FinalReleaseComObject(o As Object) As Integer
            If o Is Nothing OrElse System.Runtime.InteropServices.Marshal.IsComObject(o) Then
                Return System.Runtime.InteropServices.Marshal.FinalReleaseComObject(o)
            End If
            Return 0
        End Function

    End Class

End Namespace
