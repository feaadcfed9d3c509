''' <summary>
''' A customer's contract, as SearchCustomerContracts(WithExtraDetails) returns it. No caller reads a member of it yet.
''' </summary>
Public Class CustomerContract
End Class
