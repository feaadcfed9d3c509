Imports System.Runtime.Serialization

Namespace Enums

    ''' <summary>
    ''' This enumeration is used to define different use cases to locate PackCentral master files
    ''' </summary>
    ''' <remarks>Values must match with "xx" component in string format "A\DIR\FN.Cxx" </remarks>
    <DataContract()>
    Public Enum ComponentsOwnerEnum

        ''' <summary>
        ''' Starts at 1, so an unset field of 0 is not a member and DataContractSerializer refuses
        ''' to serialize it.
        ''' </summary>
        <EnumMember()>
        CTS5 = 1

        ''' <summary>
        ''' CTS6 takes 2 implicitly; inserting a member above it changes that value and the file
        ''' names it must match.
        ''' </summary>
        <EnumMember()>
        CTS6

    End Enum

    ''' <summary>
    ''' Not a data contract; the operations here take component type as a plain Integer.
    ''' </summary>
    Public Enum ComponentTypeEnum

        [Global] = 3

        Local = 4

        RegionA = 5
        RegionB = 6
        RegionC = 7
        RegionD = 8
    End Enum

    <DataContract()>
    Public Enum AddressResolvingMethodEnum
        <EnumMember()>
        ResolveAddress = 1

        <EnumMember()>
        ResolveAddressDetails = 2
    End Enum

    <DataContract()>
    Public Enum PickupProductGroupEnum
        <EnumMember()>
        EXP = 1

        <EnumMember()>
        FRT = 2
    End Enum

    ''' <summary>
    ''' Serialized as the EnumMember Value strings, so changing a Value breaks clients; NA = 0
    ''' covers an unset field.
    ''' </summary>
    <DataContract(Name:="PaymentTypeEnum")>
    Public Enum PaymentTypeEnum
        <EnumMember(Value:="NA")>
        NA = 0
        <EnumMember(Value:="Prepaid")>
        Prepaid = 1
        <EnumMember(Value:="Collect")>
        Collect = 2
        <EnumMember(Value:="Thirdparty")>
        Thirdparty = 3
    End Enum


End Namespace
