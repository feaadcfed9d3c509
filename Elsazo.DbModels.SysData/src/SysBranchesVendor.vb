''' <summary>
''' Links a vendor, kept by name only, to a branch's integer Id.
''' </summary>
Public Class SysBranchesVendor
    Public Property Id As Integer
    Public Property BranchId As Integer
    Public Property VendorName As String
End Class
