' Stand-in for Marshal.ReleaseComObject as Outlook12Import calls it on the Outlook stand-in, which is no COM object (Mono's Marshal refuses it). It lives in Outlook12Import's own namespace, where the name is found before the file's Imports.

Namespace Global.Elsazo.ClientApps.ClickToShip.ImportPlugins

    Public NotInheritable Class Marshal

        ''' <summary>
        ''' A COM object is released as before; the managed stand-in holds no COM reference, so
        ''' nothing is left to release and the count is 0.
        ''' </summary>
        Public Shared Function ReleaseComObject(o As Object) As Integer
            If System.Runtime.InteropServices.Marshal.IsComObject(o) Then
                Return System.Runtime.InteropServices.Marshal.ReleaseComObject(o)
            End If
            Return 0
        End Function

    End Class

End Namespace
