' Service contract that resolves a contract name or service name to a string and returns logging
' configuration text for an application.
Imports System.ServiceModel

Namespace HostManager
	<ServiceContract()>
	Public Interface IServiceBroker

		<OperationContract()> _
		Function FindByContract(ByVal ContractName As String) As String

		<OperationContract()> _
		Function FindByService(ByVal ServiceName As String) As String

		<OperationContract()> _
		Function GetLoggingConfig(ByVal Application As String) As String

	End Interface
End Namespace
