' Data contract that carries a form's identifiers, status, entity, reference, owner and timestamp.
' It is marked for both data-contract and binary serialization.
Imports System.Runtime.Serialization

Namespace Workflow


<DataContract, Serializable>
Public Class WorkflowEntity

    <DataMember>
    Public Property FormDefGUID As Guid

    <DataMember>
    Public Property FormGuid As Guid

    <DataMember>
    Public Property FormStatus As Integer

    <DataMember>
    Public Property FormEntity As String

    <DataMember>
    Public Property FormReference As String

    <DataMember>
    Public Property FormOwner As String

    <DataMember>
    Public Property FormTS As DateTime

End Class

End Namespace
