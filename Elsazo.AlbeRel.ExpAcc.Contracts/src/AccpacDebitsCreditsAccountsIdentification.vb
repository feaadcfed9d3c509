''' <summary>
''' Pairs an entity's account ID and number with a mapped entity's account ID and number, all as
''' plain properties.
''' </summary>
Public Class AccpacDebitsCreditsAccountsIdentification
    Public Property ID As Integer
    Public Property Entity As String
    Public Property AccountID As Integer
    Public Property AccountNumber As String
    Public Property MappedEntity As String
    Public Property MappedAccountID As Integer
    Public Property MappedAccountNumber As String
End Class
