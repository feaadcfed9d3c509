Imports System.Runtime.Serialization

Namespace BusinessEntities
    ''' <summary>
    ''' One account's shield settings, sent empty by AccountService and filled by the service's
    ''' GetAccountsShieldServices.
    ''' </summary>
    <DataContract>
    Public Class AccountShieldServices
        ''' <summary>
        ''' DataContract serialization matches members by name, so renaming any property here
        ''' changes the name sent and read unless the DataMember is given an explicit Name.
        ''' </summary>
        <DataMember> Public Property AccountNumber As String
        <DataMember> Public Property AccountEntity As String
        <DataMember> Public Property AccountCountryCode As String
        ''' <summary>
        ''' The Exp and Dom sides are kept separately, each with its own service string, enable
        ''' flag, amount and currency.
        ''' </summary>
        <DataMember> Public Property ExpShieldServices As String
        <DataMember> Public Property DomShieldServices As String
        <DataMember> Public Property IsShieldAllExpShipmentsEnabled As Boolean
        ''' <summary>
        ''' The amount carries no currency of its own; it is read together with
        ''' ShieldAllExpShipmentsCurrency.
        ''' </summary>
        <DataMember> Public Property ShieldAllExpShipmentsAmount As Single
        <DataMember> Public Property ShieldAllExpShipmentsCurrency As String
        <DataMember> Public Property IsShieldAllDomShipmentsEnabled As Boolean
        <DataMember> Public Property ShieldAllDomShipmentsAmount As Single
        <DataMember> Public Property ShieldAllDomShipmentsCurrency As String
    End Class
End Namespace
