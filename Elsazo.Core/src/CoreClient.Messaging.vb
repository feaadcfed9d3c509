' Turns the TContract interface into a messaging proxy. Create uses reflection to find the generic
' ActLike method of ImpromptuInterface and invokes it so that a MessagingInstanceWrapper acts as
' TContract. Each member call on the proxy lands in TryInvokeMember, which gives the owning
' CoreClient a fresh call id and publishes the call through QmPublisher. Callers read LastCallId
' to correlate.
Imports System.Reflection
Imports System.Dynamic
Imports Elsazo.Core.DatabaseManager
Imports Elsazo.Core.Networking

Partial Public Class CoreClient(Of TContract As Class)
	Implements IDisposable

	Private Class MessagingInstanceWrapper
		Inherits DynamicObject

		Public Shared Function Create(ByVal CoreClientInstance As CoreClient(Of TContract)) As TContract
			Dim Type As Type = Type.GetType("ImpromptuInterface.Impromptu, ImpromptuInterface", False, True)
			Dim ActLike = DirectCast((From meth In Type.GetMember("ActLike") _
				Where DirectCast(meth, MethodInfo).IsGenericMethod).
				Single, MethodInfo).
				MakeGenericMethod(GetType(TContract))
			Dim InterfaceType As Type() = {}
			Return ActLike.Invoke(Nothing, New Object() {New MessagingInstanceWrapper(CoreClientInstance), InterfaceType})
		End Function

		Private _cc As CoreClient(Of TContract)

		Private Sub New(ByVal CoreClientInstance As CoreClient(Of TContract))
			_cc = CoreClientInstance
		End Sub

		Public Overrides Function TryInvokeMember(ByVal binder As System.Dynamic.InvokeMemberBinder, ByVal args() As Object, ByRef result As Object) As Boolean
			_cc._LastCallId = System.Guid.NewGuid.ToString
			QmPublisher.PublishCoreClientMessagingInstanceCall(_cc.LastCallId, GetType(TContract).FullName, binder.Name, args)
			result = Nothing
			' Returning True reports every member name as handled, so a call on the proxy never
			' raises a missing-member error.
			Return True
		End Function

	End Class

End Class
