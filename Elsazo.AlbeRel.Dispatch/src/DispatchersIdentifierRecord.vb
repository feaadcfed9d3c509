''' <summary>
''' Links an identifier and a Byte type code to a dispatcher and a branch, which are both nullable,
''' and adds creation and modification audit fields.
''' </summary>
Public Class DispatchersIdentifierRecord
    Public Property Id As Integer
    Public Property DispatcherId As System.Nullable(Of Integer)
    Public Property TypeId As Byte
    Public Property IdentifierId As Integer
    Public Property BranchId As System.Nullable(Of Integer)
    Public Property CreatedBy As String
    Public Property TS As Date
    Public Property ModifiedBy As String
    Public Property ModifiedDate As Date
End Class
