Imports System.ServiceModel.Dispatcher
Imports System.ServiceModel.Description
Imports System.ServiceModel.Channels

''' <summary>
''' Put this on an operation as an attribute. WCF then treats it as an operation behavior, and
''' only the service (dispatch) side is changed.
''' </summary>
Public Class CacheOperationBehavior
	Inherits Attribute
	Implements IOperationBehavior

	''' <summary>
	''' No default is set, so this stays 0 unless MinutesToCache is assigned.
	''' </summary>
	Private _MinutesToCache As Double

       Public Sub New()

       End Sub

	''' <summary>
	'''     Sets the lifespan time of the cache content in minutes.
	''' </summary>
	''' <value>Minutes</value>
	Public Property MinutesToCache() As Double
		Get
			Return _MinutesToCache
		End Get
		Set(ByVal value As Double)
			_MinutesToCache = value
		End Set
	End Property

	#Region "IOperationBehavior Implementation"

	Public Sub AddBindingParameters(ByVal operationDescription As OperationDescription, ByVal bindingParameters As BindingParameterCollection) _
	Implements IOperationBehavior.AddBindingParameters
		' intentionally left empty.   
	End Sub

	Public Sub ApplyClientBehavior(ByVal operationDescription As OperationDescription, ByVal clientOperation As ClientOperation) _
	Implements IOperationBehavior.ApplyClientBehavior
		' intentionally left empty.   

	End Sub

	Public Sub ApplyDispatchBehavior(ByVal operationDescription As OperationDescription, ByVal dispatchOperation As DispatchOperation) _
	Implements IOperationBehavior.ApplyDispatchBehavior

		' Copy the invoker instance so we can pass it to the custom invoker.
		' Set the custom invoker so that this behavior caches each call.
		Dim OperationContract As String = operationDescription.DeclaringContract.Namespace & "/" & operationDescription.DeclaringContract.Name & "/" & operationDescription.Name

           ' The invoker is found by name at run time, so this library has no compile reference
           ' to the cache assembly. A missing type throws when the behavior is applied, not on
           ' each call.
           Dim Invoker As System.Type = Type.GetType("Elsazo.CacheClient.Redis.Wcf.CacheOperationInvoker, Elsazo.CacheClient.Redis", throwOnError:=True, ignoreCase:=True)
           ' The order must match the invoker's constructor: existing invoker, minutes, key. The
           ' key joins namespace, contract and operation with "/", e.g. "urn:a", "IOrders", "Get"
           ' gives "urn:a/IOrders/Get".
           Dim Args As Object() = {dispatchOperation.Invoker, MinutesToCache, OperationContract}

           ' The new invoker replaces the one WCF would call. The cast throws if the created type
           ' is not an IOperationInvoker.
           dispatchOperation.Invoker = CType(Activator.CreateInstance(Invoker, Args), IOperationInvoker)


	End Sub

	Public Sub Validate(ByVal operationDescription As OperationDescription) _
	Implements IOperationBehavior.Validate
		' intentionally left empty
	End Sub

	#End Region

End Class
