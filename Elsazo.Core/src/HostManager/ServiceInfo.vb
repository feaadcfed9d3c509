' Describes one service contract found at startup; ServicesApplication sets Application,
' ContractType, ServiceType and RelativePath, not Host or Binding.
Namespace HostManager

    Public Class ServiceInfo
        Public Property Host As String
        Public Property Application As String
        Public Property RelativePath As String
        Public Property Binding As String
        Public Property ServiceType As String
        Public Property ContractType As String
    End Class

End Namespace
