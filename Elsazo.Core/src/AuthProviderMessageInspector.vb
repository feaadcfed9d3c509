' Client-side WCF message inspector that stamps each outgoing request with two string headers, the
' user ID and authorization provider given at construction, both under the namespace "ns"; replies
' pass through untouched.
Imports System.ServiceModel
Imports System.ServiceModel.Dispatcher
Imports System.ServiceModel.Channels

''' <summary>
''' Deprecated: Obsolete:
''' </summary>
''' <remarks></remarks>
<Obsolete()> _
Public Class AuthProviderMessageInspector
	Implements IClientMessageInspector

	Private _UserID As String
	Private _AuthotrizationProvider As String

	''' <summary>
	''' The values are fixed per instance, so one inspector sends the same identity on every call it
	''' sees.
	''' </summary>
	Public Sub New(ByVal UserID As String, ByVal AuthotrizationProvider As String)
		_UserID = UserID
		_AuthotrizationProvider = AuthotrizationProvider
	End Sub

	Public Sub AfterReceiveReply(ByRef reply As Message, ByVal correlationState As Object) Implements IClientMessageInspector.AfterReceiveReply

	End Sub

	Public Function BeforeSendRequest(ByRef request As Message, ByVal channel As System.ServiceModel.IClientChannel) As Object Implements System.ServiceModel.Dispatcher.IClientMessageInspector.BeforeSendRequest

		'UserID
		Dim UserIDmh = New MessageHeader(Of String)(_UserID)
		request.Headers.Add(UserIDmh.GetUntypedHeader("userId", "ns"))

		'AuthProvider
		Dim AuthProvidermh = New MessageHeader(Of String)(_AuthotrizationProvider)
		request.Headers.Add(AuthProvidermh.GetUntypedHeader("authorizationProvider", "ns"))

		' Returning Nothing passes no correlation state to AfterReceiveReply, which ignores it
		' anyway.
		Return Nothing

	End Function

End Class
