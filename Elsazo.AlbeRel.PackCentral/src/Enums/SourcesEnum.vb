' Source identifiers exchanged through data contracts, with fixed non-contiguous values 17, 24, 27
' and 35.
#Region " Imports "

Imports System.Runtime.Serialization

#End Region

Namespace Enums

    <DataContract()>
    Public Enum SourcesEnum

        ''' <summary>
        ''' No member is 0, so a default value matches none of them.
        ''' </summary>
        <EnumMember()>
        QuadetroDotCom = 17
        <EnumMember()>
        ShippingAPI = 24
        <EnumMember()>
        FacebookApp = 27
        <EnumMember()>
        QuadetroDotcomExport = 35
    End Enum

End Namespace
