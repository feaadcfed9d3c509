' Stand-in for the COM settings reader Settings.External: the named values of a section, here the hosting program's appSettings.

Namespace Global.Settings

    ''' <summary>
    ''' Init names the section ("PACK"); GetValue then reads a value by its full name ("PACK/Server").
    ''' </summary>
    <ProgId("Settings.External")>
    Public Class External

        Private _Section As String

        Public Sub Init(Section As String)
            If Not ConfigurationManager.AppSettings.AllKeys.Any(Function(o) o.StartsWith(Section & "/", StringComparison.OrdinalIgnoreCase)) Then
                Throw New ConfigurationErrorsException("There are no settings of the section " & Section & ".")
            End If
            _Section = Section
        End Sub

        Public Function GetValue(Name As String) As String
            If _Section Is Nothing Then Throw New InvalidOperationException("Init names the section first.")
            Dim Value = ConfigurationManager.AppSettings(Name)
            If Value Is Nothing Then Throw New ConfigurationErrorsException("There is no setting " & Name & ".")
            Return Value
        End Function

    End Class

End Namespace
