' Service contract that returns all scheme configuration in one ExtendedScheme.
Imports System.ServiceModel
Imports System.Runtime.Serialization

<ServiceContract()>
Public Interface ISchemeService

    <OperationContract()>
    Function GetScheme() As ExtendedScheme

End Interface

''' <summary>
''' Only DataMember properties are serialized, so a new field needs that attribute to reach clients.
''' </summary>
<DataContract()>
Public Class ExtendedScheme

    <DataMember()>
    Public Property Scheme As List(Of SchemeRecord)

    <DataMember()>
    Public Property SchemeProperties As List(Of SchemePropertyRecord)

End Class
