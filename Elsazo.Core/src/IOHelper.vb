Imports Microsoft.Win32

''' <summary>
''' This class contains utility functions which help make working
''' with IO easier.
''' </summary>
<Obsolete("This is obsolete. use extension methods")> _
Public Class IOHelper

    ''' <summary>
    ''' Returns the content type of the given file.
    ''' </summary>
    Public Shared Function GetContentType(ByVal FileName As String) As String
        Dim ReturnValue As String = "application/unknown"
        Dim ext As String = System.IO.Path.GetExtension(FileName).ToLower()

        Using registryKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(ext)

        If (registryKey IsNot Nothing) AndAlso (registryKey.GetValue("Content Type") IsNot Nothing) Then
            ReturnValue = registryKey.GetValue("Content Type").ToString()
        End If
        End Using

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Returns the known extension for a repressed Content Type.
    ''' </summary>
    Public Shared Function GetFileExtension(ByVal ContentType As String) As String
        Using registryKey As RegistryKey = Registry.ClassesRoot.OpenSubKey("MIME\Database\Content Type\" + ContentType)
        If registryKey Is Nothing Then
            Return String.Empty
        Else
            Return CStr(registryKey.GetValue("Extension", String.Empty))
        End If
        End Using
    End Function

End Class
