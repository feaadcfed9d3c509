' Resolves machine-wide settings: the services domain, the databases domain and the deployment
' environment. Each property checks its cached value, then appSettings, then values under
' HKEY_LOCAL_MACHINE\SOFTWARE\ElsazoFramework. Only registry results are stored in the shared
' fields, so an appSettings value is looked up again on every read. A missing registry key or a
' blank registry value throws ArgumentNullException.
Imports Microsoft.Win32
Imports System.Configuration

Namespace HostManager

    Public NotInheritable Class Config

        Public Enum EnvironmentOption
            NotSet
            Development
            Production
            Staging
            Sandbox
            UAT
        End Enum

        Public Shared ReadOnly RegistryRoot As String = "SOFTWARE\ElsazoFramework\"
        ''' <summary>
        ''' NotSet marks the cache as empty, so a registry value that parses to NotSet is read again
        ''' on every access.
        ''' </summary>
        Private Shared _Environment As EnvironmentOption = EnvironmentOption.NotSet
        Private Shared _ServicesDomain As String
        Private Shared _DatabasesDomain As String

        Public Shared ReadOnly Property ServicesDomain As String
            Get
                If _ServicesDomain IsNot Nothing Then Return _ServicesDomain

                Dim configVal = ConfigurationManager.AppSettings("ServicesDomain")

                If configVal IsNot Nothing Then
                    Return configVal
                End If

                Dim regRoot = Registry.LocalMachine.OpenSubKey(RegistryRoot)

                If regRoot Is Nothing Then
                    ' Reached only when appSettings has no entry and the registry key is absent;
                    ' the exception names the missing source, not a method argument.
                    Throw New ArgumentNullException("RegistryRoot")
                End If

                Dim regValue = regRoot.GetValue("ServicesDomain")
                ' The key is closed before validation, so the throw below does not leave it open.
                regRoot.Close()

                If String.IsNullOrWhiteSpace(regValue) Then
                    Throw New ArgumentNullException("ServicesDomain")
                End If

                _ServicesDomain = CStr(regValue)
                Return regValue

            End Get
        End Property

        Public Shared ReadOnly Property DatabasesDomain As String
            Get
                If _DatabasesDomain IsNot Nothing Then Return _DatabasesDomain

                Dim configVal = ConfigurationManager.AppSettings("DatabasesDomain")

                If configVal IsNot Nothing Then
                    Return configVal
                End If

                Dim regRoot = Registry.LocalMachine.OpenSubKey(RegistryRoot)

                If regRoot Is Nothing Then
                    Throw New ArgumentNullException("RegistryRoot")
                End If

                Dim regValue = regRoot.GetValue("DatabasesDomain")
                regRoot.Close()

                If String.IsNullOrWhiteSpace(regValue) Then
                    Throw New ArgumentNullException("DatabasesDomain")
                End If

                _DatabasesDomain = CStr(regValue)
                Return regValue

            End Get
        End Property

        Public Shared ReadOnly Property Environment As EnvironmentOption
            Get
                If _Environment <> EnvironmentOption.NotSet Then Return _Environment

                Dim configVal = ConfigurationManager.AppSettings("Environment")

                If configVal IsNot Nothing Then
                    ' appSettings holds the numeric enum value, so "2" gives Production and "5"
                    ' gives UAT; a non-numeric value makes CInt throw.
                    Return CType(CInt(configVal), EnvironmentOption)
                End If

                Dim regRoot = Registry.LocalMachine.OpenSubKey(RegistryRoot)

                If regRoot Is Nothing Then
                    Throw New ArgumentNullException("RegistryRoot")
                End If

                Dim regValue = regRoot.GetValue("Environment")
                regRoot.Close()

                If String.IsNullOrWhiteSpace(regValue) Then
                    Throw New ArgumentNullException("Environment")
                End If

                ' The registry holds the name instead, matched ignoring case, so "staging" gives
                ' Staging; an unknown name makes Enum.Parse throw.
                _Environment = CType([Enum].Parse(GetType(EnvironmentOption), CStr(regValue), True), EnvironmentOption)
                Return _Environment

            End Get
        End Property

    End Class

End Namespace
