' Obsolete generic WCF contract that adds create, update and delete operations to the read
' operations of IRead(Of TEntity).
Imports System.ServiceModel

<Obsolete("This is obsolete. build your own CRUD operations")>
<ServiceContract()> _
Public Interface ICrud(Of TEntity)
    Inherits IRead(Of TEntity)

    ''' <summary>
    ''' Record is passed ByRef so that values the service sets on it return to the caller.
    ''' </summary>
    <OperationContract()> _
    Sub Add(ByRef Record As TEntity)

    <OperationContract()> _
    Sub Update(ByVal OriginalRecord As TEntity, ByVal UpdatedRecord As TEntity)

    <OperationContract()> _
    Sub Delete(ByVal Record As TEntity)
End Interface
