' Request carrying three strings, an account number, a property name and an entity, each marked as
' a data member.
Imports System.Runtime.Serialization

Public Class GetAccountExtendedParametersRequest


    <DataMember()>
    Public Property AccountNumber As String

    <DataMember()>
    Public Property PropertyName As String

    <DataMember()>
    Public Property Entity As String
End Class
