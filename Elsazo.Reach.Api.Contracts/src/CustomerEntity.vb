''' <summary>
''' Holds one item of CustomerDetails.CustomersEntities as plain properties.
''' </summary>
Public Class CustomerEntity
    Public Property ID As Integer
    ''' <summary>
    ''' PrimaryEntity and AccountManagerID may be Nothing, while SalesTeamID reads as zero when
    ''' unset.
    ''' </summary>
    Public Property PrimaryEntity As Nullable(Of Boolean)
    Public Property AccountManagerID As Nullable(Of Integer)
    Public Property ModifiedDate As Date
    Public Property ModifiedBy As String
    Public Property CreatedBy As String
    Public Property TS As Date
    Public Property EntityCode As String
    Public Property SalesTeamID As Integer
    Public Property Deleted As Boolean
End Class
