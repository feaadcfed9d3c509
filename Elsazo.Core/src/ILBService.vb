' WCF contract whose one operation returns the current host as a string.
Imports System.ServiceModel

<ServiceContract()> _
Public Interface ILBService

    <OperationContract()> _
    Function GetCurrentHost() As String

End Interface
