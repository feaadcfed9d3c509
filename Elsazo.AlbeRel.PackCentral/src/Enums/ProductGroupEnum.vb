' Product group for data contracts, serialized as short code strings such as DOM rather than as
' numbers.
#Region " Imports "

Imports System.Runtime.Serialization
Imports System.ServiceModel

#End Region

Namespace Enums

    <DataContract(Name:="ProductGroupEnum")>
    Public Enum ProductGroupEnum

        <EnumMember(Value:="NA")>
        [NA] = 0

        <EnumMember(Value:="DOM")>
        DOM = 1

        <EnumMember(Value:="EXP")>
        EXP = 2

        <EnumMember(Value:="FRT")>
        FRT = 3
    End Enum

End Namespace
