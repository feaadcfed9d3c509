''' <summary>
''' Holds one customer record with its related data: entities, CustomerHistory items and contacts as
''' collections, plus a single source and a single status object.
''' </summary>
Public Class CustomerDetails
    Public Property ID As Integer
    Public Property Band As String
    Public Property Website As String
    Public Property Deleted As Boolean
    Public Property ModifiedBy As String
    Public Property ModifiedDate As Date
    Public Property CreatedBy As String
    Public Property TS As Date
    Public Property CustomerName As String
    Public Property NoofEmployees As Nullable(Of Integer)
    Public Property Brands As String

    ''' <summary>
    ''' These navigation properties start as Nothing, so an unset collection is Nothing rather than
    ''' empty and must be checked before looping.
    ''' </summary>
    Public Overridable Property CustomersEntities As ICollection(Of CustomerEntity)
    Public Overridable Property CustomersHistory As ICollection(Of CustomerHistory)
    Public Overridable Property CustomersSources As CustomerSource
    Public Overridable Property CustomersStatuses As CustomerStatus
    Public Overridable Property Contacts As ICollection(Of CustomerContact)

End Class
