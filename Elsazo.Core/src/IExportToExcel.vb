' Obsolete WCF contract that exports records matching SearchInput as a byte array, optionally
' limited to the named members.
Imports System.ServiceModel

<Obsolete("This is obsolete. Use ExportToExcel extension method instead.")>
<ServiceContract()> _
Public Interface IExportToExcel(Of TEntity)
    <OperationContract()>
    Function ExportToExcel(ByVal SearchInput As SearchOptions, Optional ByVal ExportMembers As IEnumerable(Of String) = Nothing, Optional UseRLS As Boolean = False) As Byte()

End Interface
