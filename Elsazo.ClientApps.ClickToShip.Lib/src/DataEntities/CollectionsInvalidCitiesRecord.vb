' Maps a Collections_InvalidCities row keyed on ID that lists a city name for a country, with a
' timestamp and an Active flag. Each property is both a data contract member and a column mapped
' by name.
Imports System.Runtime.Serialization
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities
    <DataContract(), TableInfoAttribute("Collections_InvalidCities", "ID", True)>
    Public Class CollectionsInvalidCitiesRecord
        <DataMember, ColumnInfoAttribute("ID")>
        Public Property ID() As Integer
        <DataMember, ColumnInfoAttribute("CountryCode")>
        Public Property CountryCode() As String
        <DataMember, ColumnInfoAttribute("City")>
        Public Property City() As String
        <DataMember, ColumnInfoAttribute("TS")>
        Public Property TS() As DateTime
        <DataMember, ColumnInfoAttribute("Active")>
        Public Property Active() As Boolean
    End Class
End Namespace
