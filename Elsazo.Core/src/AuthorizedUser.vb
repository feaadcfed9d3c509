' Plain data holder for a user's identity, contact details, codes and provider type, with no
' behavior.
Imports System.ServiceModel.Dispatcher

<Obsolete("This is obsolete. Use CallContext instead.")> _
Public Class AuthorizedUser

	Public Property GUID As Guid
	Public Property DisplayName As String
	Public Property Email As String
	Public Property UserID As String
       Public Property EntityCode As String
       Public Property AccessCode As String
	Public Property ProviderType As Type

End Class
