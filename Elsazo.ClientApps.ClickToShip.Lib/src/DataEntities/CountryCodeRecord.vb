' Maps a CountriesCodes row keyed on the Code string; the record can also be serialized as a data
' contract.
Imports System.Runtime.Serialization
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities

    <DataContract(), TableInfoAttribute("CountriesCodes", "Code", False)>
    Public Class CountryCodeRecord

        <DataMember, ColumnInfoAttribute("Code")>
        Public Property Code As String

        <DataMember, ColumnInfoAttribute("Iso")>
        Public Property Iso As String

        ''' <summary>
        ''' Stored as Int16, so leading zeros are not kept and values above 32767 cannot be held.
        ''' </summary>
        <DataMember, ColumnInfoAttribute("InternationalCallingPrefix")>
        Public Property InternationalCallingPrefix As Int16
    End Class

End Namespace
