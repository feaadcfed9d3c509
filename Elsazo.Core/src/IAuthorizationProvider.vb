''' <summary>
''' Obsolete contract for getting the current user ID and resolving an ID to an AuthorizedUser.
''' </summary>
<Obsolete()> _
Public Interface IAuthorizationProvider
    Function GetUserID() As String
    Function ResolveUserID(ByVal UserID As String) As AuthorizedUser
    ReadOnly Property ServerSideReplacement As String
End Interface
